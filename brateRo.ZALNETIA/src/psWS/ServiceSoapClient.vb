Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' Proxy for the ServiceSoap contract. Every member forwards its arguments unchanged to
    ''' MyBase.Channel, which ClientBase opens on first use; nothing here validates arguments,
    ''' catches errors or retries. Service faults and transport failures reach the caller as
    ''' exceptions. Once the client is in the Faulted state, Close throws, and the instance has to
    ''' be aborted and replaced with a new client. DebuggerStepThrough makes the debugger step over
    ''' these members, and changes made to this generated file are lost when the service reference
    ''' is regenerated.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of brateRo.ZALNETIA.psWS.ServiceSoap)
        Implements brateRo.ZALNETIA.psWS.ServiceSoap
        
        ''' <summary>
        ''' Reads the one endpoint configured for the ServiceSoap contract from the application
        ''' configuration file. It throws if there is none or more than one.
        ''' </summary>
        Public Sub New()
            ' Construction reads configuration and builds the channel factory, but no connection
            ' is made yet. The first member that touches MyBase.Channel opens the client, so an
            ' address that cannot be reached shows up on that first call rather than here.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the endpoint element whose name attribute equals endpointConfigurationName;
        ''' binding, address and behaviours all come from that element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' If no endpoint element for the ServiceSoap contract carries this name, this
            ' constructor throws before any call is attempted. The same happens if the name is
            ' Nothing and configuration cannot settle on a single endpoint.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The address given here replaces the one in the named endpoint element, while the binding
        ''' and behaviours still come from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' ClientBase turns the string into an EndpointAddress. A malformed URI therefore fails
            ' during construction with a UriFormatException, not later on the first call.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the address arrives as an EndpointAddress, which can
        ''' also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' ClientBase rejects a Nothing remoteAddress with an ArgumentNullException, so there
            ' is no fallback to the configured address in this overload.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Reads no configuration at all, so the binding and address passed in must be complete.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Message size quotas, timeouts and security all come from the Binding object passed
            ' in. Limits such as MaxReceivedMessageSize, which the attachment members depend on,
            ' must be set on that object before it is handed over.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Every member taking AuthenticationData passes it on exactly as given. The client stores
        ''' no credentials of its own, so each call must be handed valid authentication data.
        ''' </summary>
        Public Sub Preferences_DeleteProjectPreference(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Code As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Preferences_DeleteProjectPreference
            ' A Sub still waits for the service's reply under a request-reply operation. If the
            ' service answers with a SOAP fault, WCF raises it here as a FaultException, and there
            ' is no return value to inspect.
            MyBase.Channel.Preferences_DeleteProjectPreference(AuthenticationData, Code)
        End Sub
        
        ''' <summary>
        ''' The Boolean is whatever the reply carries. The meaning of True for a given EntityName is
        ''' decided by the service, and nothing is cached, so each check costs a round trip.
        ''' </summary>
        Public Function Preferences_IsEntityRestricted(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityName As String) As Boolean Implements brateRo.ZALNETIA.psWS.ServiceSoap.Preferences_IsEntityRestricted
            Return MyBase.Channel.Preferences_IsEntityRestricted(AuthenticationData, EntityName)
        End Function
        
        ''' <summary>
        ''' Same shape as Preferences_IsEntityRestricted but keyed by ExtensionName. The string is
        ''' sent as given, with no trimming or change of case.
        ''' </summary>
        Public Function Preferences_IsExtensionRestricted(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ExtensionName As String) As Boolean Implements brateRo.ZALNETIA.psWS.ServiceSoap.Preferences_IsExtensionRestricted
            Return MyBase.Channel.Preferences_IsExtensionRestricted(AuthenticationData, ExtensionName)
        End Function
        
        ''' <summary>
        ''' The Integer comes straight from the reply. The AutomationSchedule argument is serialized
        ''' rather than shared, so none of its fields are filled in by the call. A caller that needs
        ''' the returned number must keep it, because nothing here stores it.
        ''' </summary>
        Public Function AutomationSchedules_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationSchedule As brateRo.ZALNETIA.psWS.AutomationSchedule) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_Add
            Return MyBase.Channel.AutomationSchedules_Add(AuthenticationData, AutomationSchedule)
        End Function
        
        ''' <summary>
        ''' Load takes an Integer of the same type that Add returns and Delete takes. What comes
        ''' back for an id with no record is decided by the service, so the result should be checked
        ''' before use.
        ''' </summary>
        Public Function AutomationSchedules_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationScheduleId As Integer) As brateRo.ZALNETIA.psWS.AutomationSchedule Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_Load
            Return MyBase.Channel.AutomationSchedules_Load(AuthenticationData, AutomationScheduleId)
        End Function
        
        ''' <summary>
        ''' Condition and Sorting reach the service as raw text, and PageSize and PageNumber are not
        ''' checked. Their syntax, where page numbering starts, and what zero or negative values do
        ''' are all decided by the service. This applies to every LoadByCriteria member.
        ''' </summary>
        Public Function AutomationSchedules_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.AutomationSchedule() Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_LoadByCriteria
            ' No cursor or paging state is kept on this client. Each call is independent, so
            ' consecutive pages read with the same Condition and Sorting line up only if the data
            ' does not change between calls.
            Return MyBase.Channel.AutomationSchedules_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' The whole AutomationSchedule object is serialized, so the service receives every value
        ''' it carries, not only the fields the caller changed. Load the current record first when
        ''' only some fields should change.
        ''' </summary>
        Public Sub AutomationSchedules_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationSchedule As brateRo.ZALNETIA.psWS.AutomationSchedule) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_Update
            MyBase.Channel.AutomationSchedules_Update(AuthenticationData, AutomationSchedule)
        End Sub
        
        ''' <summary>
        ''' Date values carry their Kind through XML serialization. Local, Utc and Unspecified
        ''' values of the same clock time are therefore sent differently, and the range the service
        ''' sees depends on which Kind the caller used.
        ''' </summary>
        Public Function AutomationSchedules_LoadTestsByTimeSpan(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date) As brateRo.ZALNETIA.psWS.AutomationSchedule() Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_LoadTestsByTimeSpan
            ' StartDate and EndDate are sent in the order given. Nothing here checks that
            ' StartDate is not later than EndDate, or that both use the same Kind.
            Return MyBase.Channel.AutomationSchedules_LoadTestsByTimeSpan(AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate)
        End Function
        
        ''' <summary>
        ''' Takes the same five arguments as AutomationSchedules_LoadTestsByTimeSpan but returns
        ''' only a Boolean. It can test for matches without moving an array over the wire, and the
        ''' Date Kind rule stated above applies here as well.
        ''' </summary>
        Public Function AutomationSchedules_IsTestsByTimeSpanExist(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date) As Boolean Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_IsTestsByTimeSpanExist
            Return MyBase.Channel.AutomationSchedules_IsTestsByTimeSpanExist(AuthenticationData, AutomationType, AutomationHostName, StartDate, EndDate)
        End Function
        
        ''' <summary>
        ''' Nothing comes back on success; the call simply completes. A SOAP fault from the service
        ''' is raised here as a FaultException.
        ''' </summary>
        Public Sub AutomationSchedules_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationScheduleId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationSchedules_Delete
            MyBase.Channel.AutomationSchedules_Delete(AuthenticationData, AutomationScheduleId)
        End Sub
        
        ''' <summary>
        ''' The AutomationTestItem is serialized as a whole, and the Integer result is passed
        ''' through unchanged.
        ''' </summary>
        Public Function AutomationTestItems_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationTestItem As brateRo.ZALNETIA.psWS.AutomationTestItem) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationTestItems_Add
            Return MyBase.Channel.AutomationTestItems_Add(AuthenticationData, AutomationTestItem)
        End Function
        
        ''' <summary>
        ''' The id goes out as a plain Integer. Zero and negative values are not filtered here, so
        ''' the service decides what such ids return.
        ''' </summary>
        Public Function AutomationTestItems_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationTestItemId As Integer) As brateRo.ZALNETIA.psWS.AutomationTestItem Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationTestItems_Load
            Return MyBase.Channel.AutomationTestItems_Load(AuthenticationData, AutomationTestItemId)
        End Function
        
        ''' <summary>
        ''' HostName is the only filter, sent as given. The array is returned without a Nothing
        ''' check, so code that loops over it should allow for Nothing as well as for an empty
        ''' array.
        ''' </summary>
        Public Function AutomationTestItems_LoadByHostName(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal HostName As String) As brateRo.ZALNETIA.psWS.AutomationTestItem() Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationTestItems_LoadByHostName
            Return MyBase.Channel.AutomationTestItems_LoadByHostName(AuthenticationData, HostName)
        End Function
        
        ''' <summary>
        ''' Same paging pattern as AutomationSchedules_LoadByCriteria, but the Condition text is
        ''' evaluated against test items.
        ''' </summary>
        Public Function AutomationTestItems_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.AutomationTestItem() Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationTestItems_LoadByCriteria
            Return MyBase.Channel.AutomationTestItems_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Like the other Update members without SendEmailAlert, this sends only the credentials
        ''' and the object, so no notification choice is passed along with the change.
        ''' </summary>
        Public Sub AutomationTestItems_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationTestItem As brateRo.ZALNETIA.psWS.AutomationTestItem) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationTestItems_Update
            MyBase.Channel.AutomationTestItems_Update(AuthenticationData, AutomationTestItem)
        End Sub
        
        ''' <summary>
        ''' Takes the same Integer id type that AutomationTestItems_Load accepts.
        ''' </summary>
        Public Sub AutomationTestItems_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationTestItemId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationTestItems_Delete
            MyBase.Channel.AutomationTestItems_Delete(AuthenticationData, AutomationTestItemId)
        End Sub
        
        ''' <summary>
        ''' The AutomationRun is sent as a serialized copy. Changing the caller's object after the
        ''' call has no effect on what the service stored.
        ''' </summary>
        Public Function AutomationRuns_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationRun As brateRo.ZALNETIA.psWS.AutomationRun) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationRuns_Add
            Return MyBase.Channel.AutomationRuns_Add(AuthenticationData, AutomationRun)
        End Function
        
        ''' <summary>
        ''' Returns a single AutomationRun deserialized from the reply. It is a fresh object, not
        ''' one shared with any earlier call.
        ''' </summary>
        Public Function AutomationRuns_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationRunId As Integer) As brateRo.ZALNETIA.psWS.AutomationRun Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationRuns_Load
            Return MyBase.Channel.AutomationRuns_Load(AuthenticationData, AutomationRunId)
        End Function
        
        ''' <summary>
        ''' Condition and Sorting are passed through as text, with the same caveats as every
        ''' LoadByCriteria member.
        ''' </summary>
        Public Function AutomationRuns_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.AutomationRun() Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationRuns_LoadByCriteria
            Return MyBase.Channel.AutomationRuns_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the full object, so fields left at their defaults are sent as those defaults.
        ''' </summary>
        Public Sub AutomationRuns_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationRun As brateRo.ZALNETIA.psWS.AutomationRun) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationRuns_Update
            MyBase.Channel.AutomationRuns_Update(AuthenticationData, AutomationRun)
        End Sub
        
        ''' <summary>
        ''' Only the Integer id goes out. No object has to be loaded before deleting.
        ''' </summary>
        Public Sub AutomationRuns_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationRunId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationRuns_Delete
            MyBase.Channel.AutomationRuns_Delete(AuthenticationData, AutomationRunId)
        End Sub
        
        ''' <summary>
        ''' The AutomationHost members take the same argument shapes as the AutomationRun members,
        ''' but they are listed here with Update and Delete ahead of Load.
        ''' </summary>
        Public Function AutomationHosts_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationHost As brateRo.ZALNETIA.psWS.AutomationHost) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationHosts_Add
            Return MyBase.Channel.AutomationHosts_Add(AuthenticationData, AutomationHost)
        End Function
        
        ''' <summary>
        ''' The full AutomationHost is serialized for the update; nothing here compares it with a
        ''' stored copy.
        ''' </summary>
        Public Sub AutomationHosts_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationHost As brateRo.ZALNETIA.psWS.AutomationHost) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationHosts_Update
            MyBase.Channel.AutomationHosts_Update(AuthenticationData, AutomationHost)
        End Sub
        
        ''' <summary>
        ''' A SOAP fault from the service surfaces here as an exception, since a Sub has nothing to
        ''' return.
        ''' </summary>
        Public Sub AutomationHosts_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationHostId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationHosts_Delete
            MyBase.Channel.AutomationHosts_Delete(AuthenticationData, AutomationHostId)
        End Sub
        
        ''' <summary>
        ''' Returns one AutomationHost for the given Integer id, built afresh from the reply.
        ''' </summary>
        Public Function AutomationHosts_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationHostId As Integer) As brateRo.ZALNETIA.psWS.AutomationHost Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationHosts_Load
            Return MyBase.Channel.AutomationHosts_Load(AuthenticationData, AutomationHostId)
        End Function
        
        ''' <summary>
        ''' Returns an array of AutomationHost. It shares the raw-text Condition and Sorting rules
        ''' of the other LoadByCriteria members.
        ''' </summary>
        Public Function AutomationHosts_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.AutomationHost() Implements brateRo.ZALNETIA.psWS.ServiceSoap.AutomationHosts_LoadByCriteria
            Return MyBase.Channel.AutomationHosts_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Returns a single ServerProperty object, not an array. The only input is the
        ''' authentication data.
        ''' </summary>
        Public Function ServerProperties_GetServerProperties(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData) As brateRo.ZALNETIA.psWS.ServerProperty Implements brateRo.ZALNETIA.psWS.ServiceSoap.ServerProperties_GetServerProperties
            Return MyBase.Channel.ServerProperties_GetServerProperties(AuthenticationData)
        End Function
        
        ''' <summary>
        ''' EntityCode with FKId identify the record, the same pair taken by Notes_GetList,
        ''' Attachments_GetAttachmentsList and TraceabilityLinks_Load.
        ''' </summary>
        Public Function Locks_CheckLock(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Boolean Implements brateRo.ZALNETIA.psWS.ServiceSoap.Locks_CheckLock
            ' The Boolean is taken as is from the reply. A caller that reads it and then edits the
            ' record makes two separate calls, and nothing here holds anything between them.
            Return MyBase.Channel.Locks_CheckLock(AuthenticationData, EntityCode, FKId)
        End Function
        
        ''' <summary>
        ''' Takes no AuthenticationData, unlike almost every other member.
        ''' </summary>
        Public Function GetVersion() As String Implements brateRo.ZALNETIA.psWS.ServiceSoap.GetVersion
            ' No AuthenticationData is built or passed. A caller can use this call to check that
            ' the endpoint answers before assembling any login data, although the binding's own
            ' security still applies.
            Return MyBase.Channel.GetVersion
        End Function
        
        ''' <summary>
        ''' Entity is a free string that selects which entity's custom fields come back. It is sent
        ''' as given, with no check against a known list.
        ''' </summary>
        Public Function CustomFields_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Entity As String) As brateRo.ZALNETIA.psWS.CustomField() Implements brateRo.ZALNETIA.psWS.ServiceSoap.CustomFields_Load
            ' Returns an array of CustomField for that Entity. It is not checked for Nothing here.
            Return MyBase.Channel.CustomFields_Load(AuthenticationData, Entity)
        End Function
        
        ''' <summary>
        ''' The CustomField is serialized in full, and the Integer result is passed back unchanged.
        ''' </summary>
        Public Function CustomFields_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal CustomField As brateRo.ZALNETIA.psWS.CustomField) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.CustomFields_Add
            Return MyBase.Channel.CustomFields_Add(AuthenticationData, CustomField)
        End Function
        
        ''' <summary>
        ''' LookUpsValues is one string holding all lookup values; its format is decided by the
        ''' service.
        ''' </summary>
        Public Function CustomFields_AddLookUp(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal CustomField As brateRo.ZALNETIA.psWS.CustomField, ByVal LookUpsValues As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.CustomFields_AddLookUp
            ' CustomField and LookUpsValues go out together in one message, so the field and its
            ' values reach the service in a single call rather than as an Add followed by separate
            ' updates.
            Return MyBase.Channel.CustomFields_AddLookUp(AuthenticationData, CustomField, LookUpsValues)
        End Function
        
        ''' <summary>
        ''' A custom field is addressed by Entity together with CustomFieldNumber, not by a single
        ''' id.
        ''' </summary>
        Public Sub CustomFields_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Entity As String, ByVal CustomFieldNumber As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.CustomFields_Delete
            ' Entity and CustomFieldNumber are both needed. A correct number paired with the wrong
            ' Entity string addresses a different field, because nothing here ties the two
            ' together.
            MyBase.Channel.CustomFields_Delete(AuthenticationData, Entity, CustomFieldNumber)
        End Sub
        
        ''' <summary>
        ''' Returns the LookUp array for the given Entity string, deserialized from the reply.
        ''' </summary>
        Public Function LookUps_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Entity As String) As brateRo.ZALNETIA.psWS.LookUp() Implements brateRo.ZALNETIA.psWS.ServiceSoap.LookUps_Load
            Return MyBase.Channel.LookUps_Load(AuthenticationData, Entity)
        End Function
        
        ''' <summary>
        ''' The update is scoped by Entity as well as by the LookUp object itself, so the Entity
        ''' passed must match the one the LookUp was loaded for.
        ''' </summary>
        Public Sub LookUps_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Entity As String, ByVal LookUp As brateRo.ZALNETIA.psWS.LookUp) Implements brateRo.ZALNETIA.psWS.ServiceSoap.LookUps_Update
            MyBase.Channel.LookUps_Update(AuthenticationData, Entity, LookUp)
        End Sub
        
        ''' <summary>
        ''' SendEmailAlert is a String rather than a Boolean on every member that has it. Its
        ''' accepted values are decided by the service, and nothing here converts them. NewNotes
        ''' appears only on Add members.
        ''' </summary>
        Public Function Releases_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Release As brateRo.ZALNETIA.psWS.Release, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Releases_Add
            ' All four values go out in one message, and the Integer from the reply is returned
            ' unchanged.
            Return MyBase.Channel.Releases_Add(AuthenticationData, Release, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes by Integer id alone, with no SendEmailAlert argument, unlike Releases_Add and
        ''' Releases_Update.
        ''' </summary>
        Public Sub Releases_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ReleaseId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Releases_Delete
            MyBase.Channel.Releases_Delete(AuthenticationData, ReleaseId)
        End Sub
        
        ''' <summary>
        ''' Returns a single Release built from the reply.
        ''' </summary>
        Public Function Releases_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ReleaseId As Integer) As brateRo.ZALNETIA.psWS.Release Implements brateRo.ZALNETIA.psWS.ServiceSoap.Releases_Load
            Return MyBase.Channel.Releases_Load(AuthenticationData, ReleaseId)
        End Function
        
        ''' <summary>
        ''' Returns an array of Release; the paging arguments are sent unchecked.
        ''' </summary>
        Public Function Releases_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.Release() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Releases_LoadByCriteria
            Return MyBase.Channel.Releases_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Takes SendEmailAlert but no NewNotes, so notes cannot be attached through this update.
        ''' </summary>
        Public Sub Releases_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Release As brateRo.ZALNETIA.psWS.Release, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Releases_Update
            MyBase.Channel.Releases_Update(AuthenticationData, Release, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Same argument shape as Releases_Add: object, SendEmailAlert, then NewNotes. Both
        ''' trailing arguments are Strings, so swapping them by position still compiles.
        ''' </summary>
        Public Function Tests_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Test As brateRo.ZALNETIA.psWS.Test, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Tests_Add
            Return MyBase.Channel.Tests_Add(AuthenticationData, Test, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' The Integer id is the only key; nothing is loaded or checked first.
        ''' </summary>
        Public Sub Tests_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Tests_Delete
            MyBase.Channel.Tests_Delete(AuthenticationData, TestId)
        End Sub
        
        ''' <summary>
        ''' Returns one Test deserialized from the reply.
        ''' </summary>
        Public Function Tests_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestId As Integer) As brateRo.ZALNETIA.psWS.Test Implements brateRo.ZALNETIA.psWS.ServiceSoap.Tests_Load
            Return MyBase.Channel.Tests_Load(AuthenticationData, TestId)
        End Function
        
        ''' <summary>
        ''' Condition and Sorting are interpreted only by the service; this client passes them
        ''' through untouched.
        ''' </summary>
        Public Function Tests_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.Test() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Tests_LoadByCriteria
            Return MyBase.Channel.Tests_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' The full Test object is serialized, together with the SendEmailAlert string.
        ''' </summary>
        Public Sub Tests_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Test As brateRo.ZALNETIA.psWS.Test, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Tests_Update
            MyBase.Channel.Tests_Update(AuthenticationData, Test, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Unlike Tests_Add, this Add takes SendEmailAlert but no NewNotes, so the argument count
        ''' differs between the two.
        ''' </summary>
        Public Function TestSteps_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestStep As brateRo.ZALNETIA.psWS.TestStep, ByVal SendEmailAlert As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSteps_Add
            Return MyBase.Channel.TestSteps_Add(AuthenticationData, TestStep, SendEmailAlert)
        End Function
        
        ''' <summary>
        ''' Deletes a TestStep by its Integer id.
        ''' </summary>
        Public Sub TestSteps_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestStepId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSteps_Delete
            MyBase.Channel.TestSteps_Delete(AuthenticationData, TestStepId)
        End Sub
        
        ''' <summary>
        ''' Returns one TestStep for the given id.
        ''' </summary>
        Public Function TestSteps_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestStepId As Integer) As brateRo.ZALNETIA.psWS.TestStep Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSteps_Load
            Return MyBase.Channel.TestSteps_Load(AuthenticationData, TestStepId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestStep. A caller that needs the steps of one test has to express
        ''' that in the Condition text, because there is no dedicated argument for it.
        ''' </summary>
        Public Function TestSteps_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestStep() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSteps_LoadByCriteria
            Return MyBase.Channel.TestSteps_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the whole TestStep, so unchanged fields are sent again as they stand in the
        ''' object.
        ''' </summary>
        Public Sub TestSteps_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestStep As brateRo.ZALNETIA.psWS.TestStep, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSteps_Update
            MyBase.Channel.TestSteps_Update(AuthenticationData, TestStep, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Argument order matches Tests_Add: object, SendEmailAlert, NewNotes.
        ''' </summary>
        Public Function TestSets_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSet As brateRo.ZALNETIA.psWS.TestSet, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSets_Add
            Return MyBase.Channel.TestSets_Add(AuthenticationData, TestSet, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes a TestSet by Integer id, with no notification argument.
        ''' </summary>
        Public Sub TestSets_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSetId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSets_Delete
            MyBase.Channel.TestSets_Delete(AuthenticationData, TestSetId)
        End Sub
        
        ''' <summary>
        ''' Returns one TestSet built from the reply.
        ''' </summary>
        Public Function TestSets_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSetId As Integer) As brateRo.ZALNETIA.psWS.TestSet Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSets_Load
            Return MyBase.Channel.TestSets_Load(AuthenticationData, TestSetId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestSet under the shared LoadByCriteria rules.
        ''' </summary>
        Public Function TestSets_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestSet() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSets_LoadByCriteria
            Return MyBase.Channel.TestSets_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the full TestSet and the SendEmailAlert string in one message.
        ''' </summary>
        Public Sub TestSets_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSet As brateRo.ZALNETIA.psWS.TestSet, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSets_Update
            MyBase.Channel.TestSets_Update(AuthenticationData, TestSet, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Like TestSteps_Add, this takes SendEmailAlert without NewNotes.
        ''' </summary>
        Public Function TestSetItems_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSetItem As brateRo.ZALNETIA.psWS.TestSetItem, ByVal SendEmailAlert As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSetItems_Add
            Return MyBase.Channel.TestSetItems_Add(AuthenticationData, TestSetItem, SendEmailAlert)
        End Function
        
        ''' <summary>
        ''' Only the Integer id is sent.
        ''' </summary>
        Public Sub TestSetItems_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSetItemId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSetItems_Delete
            MyBase.Channel.TestSetItems_Delete(AuthenticationData, TestSetItemId)
        End Sub
        
        ''' <summary>
        ''' Returns one TestSetItem for the given id.
        ''' </summary>
        Public Function TestSetItems_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSetItemId As Integer) As brateRo.ZALNETIA.psWS.TestSetItem Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSetItems_Load
            Return MyBase.Channel.TestSetItems_Load(AuthenticationData, TestSetItemId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestSetItem. Filtering by set, if needed, goes into the Condition
        ''' text.
        ''' </summary>
        Public Function TestSetItems_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestSetItem() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSetItems_LoadByCriteria
            Return MyBase.Channel.TestSetItems_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' The whole TestSetItem is serialized with the SendEmailAlert string.
        ''' </summary>
        Public Sub TestSetItems_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestSetItem As brateRo.ZALNETIA.psWS.TestSetItem, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestSetItems_Update
            MyBase.Channel.TestSetItems_Update(AuthenticationData, TestSetItem, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Same four-argument shape as Tests_Add and TestSets_Add.
        ''' </summary>
        Public Function TestConfigurations_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestConfiguration As brateRo.ZALNETIA.psWS.TestConfiguration, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestConfigurations_Add
            Return MyBase.Channel.TestConfigurations_Add(AuthenticationData, TestConfiguration, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes a TestConfiguration by its Integer id.
        ''' </summary>
        Public Sub TestConfigurations_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestConfigurationId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestConfigurations_Delete
            MyBase.Channel.TestConfigurations_Delete(AuthenticationData, TestConfigurationId)
        End Sub
        
        ''' <summary>
        ''' Returns one TestConfiguration deserialized from the reply.
        ''' </summary>
        Public Function TestConfigurations_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestConfigurationId As Integer) As brateRo.ZALNETIA.psWS.TestConfiguration Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestConfigurations_Load
            Return MyBase.Channel.TestConfigurations_Load(AuthenticationData, TestConfigurationId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestConfiguration; Condition and Sorting are passed through as text.
        ''' </summary>
        Public Function TestConfigurations_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestConfiguration() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestConfigurations_LoadByCriteria
            Return MyBase.Channel.TestConfigurations_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the full TestConfiguration together with SendEmailAlert.
        ''' </summary>
        Public Sub TestConfigurations_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestConfiguration As brateRo.ZALNETIA.psWS.TestConfiguration, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestConfigurations_Update
            MyBase.Channel.TestConfigurations_Update(AuthenticationData, TestConfiguration, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Takes SendEmailAlert but no NewNotes, and returns the Integer from the reply.
        ''' </summary>
        Public Function TestRuns_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRun As brateRo.ZALNETIA.psWS.TestRun, ByVal SendEmailAlert As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRuns_Add
            Return MyBase.Channel.TestRuns_Add(AuthenticationData, TestRun, SendEmailAlert)
        End Function
        
        ''' <summary>
        ''' Returns one TestRun for the given Integer id.
        ''' </summary>
        Public Function TestRuns_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRunId As Integer) As brateRo.ZALNETIA.psWS.TestRun Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRuns_Load
            Return MyBase.Channel.TestRuns_Load(AuthenticationData, TestRunId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestRun with the shared paging arguments.
        ''' </summary>
        Public Function TestRuns_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestRun() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRuns_LoadByCriteria
            Return MyBase.Channel.TestRuns_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the whole TestRun, so every value in the object is sent, not only edited ones.
        ''' </summary>
        Public Sub TestRuns_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRun As brateRo.ZALNETIA.psWS.TestRun, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRuns_Update
            MyBase.Channel.TestRuns_Update(AuthenticationData, TestRun, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Returns one TestRunItem for the given id.
        ''' </summary>
        Public Function TestRunItems_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRunItemId As Integer) As brateRo.ZALNETIA.psWS.TestRunItem Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRunItems_Load
            Return MyBase.Channel.TestRunItems_Load(AuthenticationData, TestRunItemId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestRunItem; the Condition text decides which items match.
        ''' </summary>
        Public Function TestRunItems_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestRunItem() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRunItems_LoadByCriteria
            Return MyBase.Channel.TestRunItems_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Takes SendEmailAlert like the other Update members and serializes the full TestRunItem.
        ''' </summary>
        Public Sub TestRunItems_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRunItem As brateRo.ZALNETIA.psWS.TestRunItem, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRunItems_Update
            MyBase.Channel.TestRunItems_Update(AuthenticationData, TestRunItem, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Returns one TestRunResult built from the reply.
        ''' </summary>
        Public Function TestRunResults_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRunResultId As Integer) As brateRo.ZALNETIA.psWS.TestRunResult Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRunResults_Load
            Return MyBase.Channel.TestRunResults_Load(AuthenticationData, TestRunResultId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestRunResult under the shared LoadByCriteria rules.
        ''' </summary>
        Public Function TestRunResults_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestRunResult() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRunResults_LoadByCriteria
            Return MyBase.Channel.TestRunResults_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Serializes the whole TestRunResult along with the SendEmailAlert string.
        ''' </summary>
        Public Sub TestRunResults_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestRunResult As brateRo.ZALNETIA.psWS.TestRunResult, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestRunResults_Update
            MyBase.Channel.TestRunResults_Update(AuthenticationData, TestRunResult, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' The parameter names here start with a lower-case letter, unlike most members. Callers
        ''' that use named arguments must write authenticationData and formName, although Visual
        ''' Basic matches them without regard to case.
        ''' </summary>
        Public Function EntityMetadata_GetAll(ByVal authenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal formName As String) As brateRo.ZALNETIA.psWS.Grid() Implements brateRo.ZALNETIA.psWS.ServiceSoap.EntityMetadata_GetAll
            ' Returns an array of Grid for the given formName, sent as given.
            Return MyBase.Channel.EntityMetadata_GetAll(authenticationData, formName)
        End Function
        
        ''' <summary>
        ''' User, pass code and application code travel as separate strings instead of
        ''' AuthenticationData, so whatever AuthenticationData the caller holds plays no part in
        ''' this call.
        ''' </summary>
        Public Function SCMUpdate(ByVal userId As String, ByVal passCode As String, ByVal appCode As String, ByVal commentText As String, ByVal author As String, ByVal revision As String, ByVal filePath As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMUpdate
            ' Seven Strings in a row means a positional slip compiles without warning. The
            ' credentials travel as ordinary message content, so how well they are protected in
            ' transit depends on the binding's security settings.
            Return MyBase.Channel.SCMUpdate(userId, passCode, appCode, commentText, author, revision, filePath)
        End Function
        
        ''' <summary>
        ''' The ByRef parameters here match the contract's ByRef signature, and WCF treats them as
        ''' in/out. The variables the caller passes can therefore be overwritten with values carried
        ''' back in the reply. Pass copies when the originals must stay unchanged. The same holds
        ''' for every other ByRef change list and change list file member.
        ''' </summary>
        Public Function SCMChangeLists_Add(ByRef AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByRef Description As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeLists_Add
            ' After this returns, both AuthenticationData and Description in the caller may hold
            ' values taken from the reply instead of the ones passed in.
            Return MyBase.Channel.SCMChangeLists_Add(AuthenticationData, Description)
        End Function
        
        ''' <summary>
        ''' ChangeListId is ByRef here, so the caller's id variable is open to being rewritten by
        ''' the reply even though this is a Delete.
        ''' </summary>
        Public Sub SCMChangeLists_Delete(ByRef AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByRef ChangeListId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeLists_Delete
            MyBase.Channel.SCMChangeLists_Delete(AuthenticationData, ChangeListId)
        End Sub
        
        ''' <summary>
        ''' Only AuthenticationData is ByRef here; ChangeListId is ByVal, unlike in
        ''' SCMChangeLists_Delete. The result is an array even though a single id is given.
        ''' </summary>
        Public Function SCMChangeLists_Load(ByRef AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ChangeListId As Integer) As brateRo.ZALNETIA.psWS.SCMChangeList() Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeLists_Load
            ' The array may hold more than one SCMChangeList, or none. A caller expecting one
            ' element should check the length before indexing element zero.
            Return MyBase.Channel.SCMChangeLists_Load(AuthenticationData, ChangeListId)
        End Function
        
        ''' <summary>
        ''' Every argument is ByVal, so no caller variable is written back, unlike the Add, Delete
        ''' and Load members next to it.
        ''' </summary>
        Public Function SCMChangeLists_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.SCMChangeList() Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeLists_LoadByCriteria
            Return MyBase.Channel.SCMChangeLists_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Unlike the neighbouring change list file members, every argument here is ByVal, so
        ''' nothing is written back to the caller's variables.
        ''' </summary>
        Public Function SCMChangeListFile_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Comment As String, ByVal Revision As String, ByVal Author As String, ByVal FilePath As String, ByVal ChangeListID As Integer) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeListFile_Add
            ' Comment, Revision and Author come in that order here, while SCMUpdate takes
            ' commentText, author and revision. Revision and Author are swapped between the two,
            ' and both are Strings, so moving a positional call from one member to the other
            ' compiles but sends the values into the wrong fields.
            Return MyBase.Channel.SCMChangeListFile_Add(AuthenticationData, Comment, Revision, Author, FilePath, ChangeListID)
        End Function
        
        ''' <summary>
        ''' Both arguments are ByRef, matching SCMChangeLists_Delete, so the id the caller passes
        ''' may be overwritten after the call.
        ''' </summary>
        Public Sub SCMChangeListFile_Delete(ByRef AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByRef ChangeListFileId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeListFile_Delete
            MyBase.Channel.SCMChangeListFile_Delete(AuthenticationData, ChangeListFileId)
        End Sub
        
        ''' <summary>
        ''' Both arguments are ByRef, so the id variable the caller passes can come back changed
        ''' after the call.
        ''' </summary>
        Public Function SCMChangeListFile_Load(ByRef AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByRef ChangeListFileId As Integer) As brateRo.ZALNETIA.psWS.SCMChangeListFile() Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeListFile_Load
            ' Returns an array even though one id is given, so check its length before reading
            ' element zero.
            Return MyBase.Channel.SCMChangeListFile_Load(AuthenticationData, ChangeListFileId)
        End Function
        
        ''' <summary>
        ''' All arguments are ByVal, in line with SCMChangeLists_LoadByCriteria.
        ''' </summary>
        Public Function SCMChangeListFile_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.SCMChangeListFile() Implements brateRo.ZALNETIA.psWS.ServiceSoap.SCMChangeListFile_LoadByCriteria
            Return MyBase.Channel.SCMChangeListFile_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Returns one TestCase for the given Integer id.
        ''' </summary>
        Public Function TestCases_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestCaseId As Integer) As brateRo.ZALNETIA.psWS.TestCase Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestCases_Load
            Return MyBase.Channel.TestCases_Load(AuthenticationData, TestCaseId)
        End Function
        
        ''' <summary>
        ''' Returns an array of TestCase; the paging arguments are sent without checks.
        ''' </summary>
        Public Function TestCases_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TestCase() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestCases_LoadByCriteria
            Return MyBase.Channel.TestCases_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Deletes a TestCase by Integer id with no notification argument.
        ''' </summary>
        Public Sub TestCases_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestCaseId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestCases_Delete
            MyBase.Channel.TestCases_Delete(AuthenticationData, TestCaseId)
        End Sub
        
        ''' <summary>
        ''' The script path is sent as a plain string. Differences in case, slashes or trailing
        ''' separators are not normalized here, so matching depends only on the service.
        ''' </summary>
        Public Function TestCases_LoadByUNC(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AutomationScriptUNC As String) As brateRo.ZALNETIA.psWS.TestCase() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestCases_LoadByUNC
            ' Returns an array, so several test cases can share one AutomationScriptUNC value.
            Return MyBase.Channel.TestCases_LoadByUNC(AuthenticationData, AutomationScriptUNC)
        End Function
        
        ''' <summary>
        ''' CreateDefectUponFailedTestCase is passed as a String, like SendEmailAlert, and is not
        ''' converted here.
        ''' </summary>
        Public Sub TestCases_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestCase As brateRo.ZALNETIA.psWS.TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestCases_Update
            ' Both trailing arguments are Strings, so passing them in swapped order compiles
            ' without complaint.
            MyBase.Channel.TestCases_Update(AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase)
        End Sub
        
        ''' <summary>
        ''' The order is SendEmailAlert, then CreateDefectUponFailedTestCase, then NewNotes, all
        ''' Strings. Positional callers must keep that order, since the compiler cannot tell them
        ''' apart.
        ''' </summary>
        Public Function TestCases_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TestCase As brateRo.ZALNETIA.psWS.TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TestCases_Add
            Return MyBase.Channel.TestCases_Add(AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase, NewNotes)
        End Function
        
        ''' <summary>
        ''' Unlike most Add members, this is a Sub: no Integer is returned, so the caller gets no
        ''' value to refer back to the new audit entry.
        ''' </summary>
        Public Sub Audits_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Audit As brateRo.ZALNETIA.psWS.Audit) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Audits_Add
            MyBase.Channel.Audits_Add(AuthenticationData, Audit)
        End Sub
        
        ''' <summary>
        ''' EntityCode, Where and OrderBy go to the service as raw text and are not checked here.
        ''' </summary>
        Public Function Audits_LoadElevated(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal Where As String, ByVal OrderBy As String) As brateRo.ZALNETIA.psWS.Audit() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Audits_LoadElevated
            ' Returns an array of Audit filtered by the three strings. An empty Where or OrderBy
            ' string is sent as empty, not as Nothing.
            Return MyBase.Channel.Audits_LoadElevated(AuthenticationData, EntityCode, Where, OrderBy)
        End Function
        
        ''' <summary>
        ''' The Notes object is serialized as a whole, and the Integer result is passed back
        ''' unchanged.
        ''' </summary>
        Public Function Notes_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Notes As brateRo.ZALNETIA.psWS.Notes) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Notes_Add
            Return MyBase.Channel.Notes_Add(AuthenticationData, Notes)
        End Function
        
        ''' <summary>
        ''' Returns every Notes item the service holds for the EntityCode and FKId pair.
        ''' </summary>
        Public Function Notes_GetList(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As brateRo.ZALNETIA.psWS.Notes() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Notes_GetList
            Return MyBase.Channel.Notes_GetList(AuthenticationData, EntityCode, FKId)
        End Function
        
        ''' <summary>
        ''' A note is addressed by EntityCode together with NoteId, both here and in Notes_Delete,
        ''' not by NoteId alone.
        ''' </summary>
        Public Function Notes_Get(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer) As brateRo.ZALNETIA.psWS.Notes Implements brateRo.ZALNETIA.psWS.ServiceSoap.Notes_Get
            ' Returns a single Notes object, or whatever the service sends for an unknown NoteId.
            Return MyBase.Channel.Notes_Get(AuthenticationData, EntityCode, NoteId)
        End Function
        
        ''' <summary>
        ''' The argument object is serialized and sent, not updated in place. Use the returned Notes
        ''' if the service's version of the note is needed afterwards.
        ''' </summary>
        Public Function Notes_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Note As brateRo.ZALNETIA.psWS.Notes) As brateRo.ZALNETIA.psWS.Notes Implements brateRo.ZALNETIA.psWS.ServiceSoap.Notes_Update
            ' The returned Notes is a new object deserialized from the reply. It is not the Note
            ' instance that was passed in.
            Return MyBase.Channel.Notes_Update(AuthenticationData, Note)
        End Function
        
        ''' <summary>
        ''' Takes EntityCode with NoteId, matching Notes_Get, so a NoteId alone is not enough to
        ''' delete.
        ''' </summary>
        Public Sub Notes_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Notes_Delete
            MyBase.Channel.Notes_Delete(AuthenticationData, EntityCode, NoteId)
        End Sub
        
        ''' <summary>
        ''' A Sub with no return value; a SOAP fault still comes back as an exception, so logging
        ''' code that must not fail has to catch it itself.
        ''' </summary>
        Public Sub DbLogs_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal DbLog As brateRo.ZALNETIA.psWS.DbLog) Implements brateRo.ZALNETIA.psWS.ServiceSoap.DbLogs_Add
            MyBase.Channel.DbLogs_Add(AuthenticationData, DbLog)
        End Sub
        
        ''' <summary>
        ''' Same shape and failure behaviour as DbLogs_Add, with a PerfLog object.
        ''' </summary>
        Public Sub PerfLogs_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal PerfLog As brateRo.ZALNETIA.psWS.PerfLog) Implements brateRo.ZALNETIA.psWS.ServiceSoap.PerfLogs_Add
            MyBase.Channel.PerfLogs_Add(AuthenticationData, PerfLog)
        End Sub
        
        ''' <summary>
        ''' Serializes the whole User object and returns the Integer from the reply.
        ''' </summary>
        Public Function User_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal User As brateRo.ZALNETIA.psWS.User) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.User_Add
            Return MyBase.Channel.User_Add(AuthenticationData, User)
        End Function
        
        ''' <summary>
        ''' The Email string is sent exactly as given, so trimming or case folding, if wanted, must
        ''' be done by the caller. The result for an unknown address is decided by the service.
        ''' </summary>
        Public Function User_GetIdByEmail(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Email As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.User_GetIdByEmail
            Return MyBase.Channel.User_GetIdByEmail(AuthenticationData, Email)
        End Function
        
        ''' <summary>
        ''' The reverse of User_GetIdByEmail: an Integer goes in and a String comes out.
        ''' </summary>
        Public Function User_GetEmailById(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal UserId As Integer) As String Implements brateRo.ZALNETIA.psWS.ServiceSoap.User_GetEmailById
            Return MyBase.Channel.User_GetEmailById(AuthenticationData, UserId)
        End Function
        
        ''' <summary>
        ''' Takes only authentication data, so which project's users come back follows from that
        ''' argument alone.
        ''' </summary>
        Public Function User_GetByProject(ByVal authData As brateRo.ZALNETIA.psWS.AuthenticationData) As brateRo.ZALNETIA.psWS.User() Implements brateRo.ZALNETIA.psWS.ServiceSoap.User_GetByProject
            ' Returns an array of User; the parameter is named authData, which matters only to
            ' callers using named arguments.
            Return MyBase.Channel.User_GetByProject(authData)
        End Function
        
        ''' <summary>
        ''' To is bracketed because it is a Visual Basic keyword; the brackets are not part of the
        ''' parameter's name.
        ''' </summary>
        Public Sub SendEmail(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal From As String, ByVal [To] As String, ByVal CC As String, ByVal Subject As String, ByVal EmailBody As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.SendEmail
            ' From, To and CC are each one String. Several addresses must be packed into that
            ' string in whatever form the service accepts, and nothing here parses them.
            MyBase.Channel.SendEmail(AuthenticationData, From, [To], CC, Subject, EmailBody)
        End Sub
        
        ''' <summary>
        ''' Takes the application code, email and password as plain strings instead of
        ''' AuthenticationData, as does GetLoginInfoByEntity below.
        ''' </summary>
        Public Function GetLoginInfo(ByVal AppCode As String, ByVal Email As String, ByVal Password As String) As brateRo.ZALNETIA.psWS.LoginInfo Implements brateRo.ZALNETIA.psWS.ServiceSoap.GetLoginInfo
            ' Password is sent as an ordinary String in the message. How it is protected in
            ' transit depends on the binding's security settings, not on this code.
            Return MyBase.Channel.GetLoginInfo(AppCode, Email, Password)
        End Function
        
        ''' <summary>
        ''' Adds EntityCode to the GetLoginInfo arguments and returns the same LoginInfo type.
        ''' </summary>
        Public Function GetLoginInfoByEntity(ByVal AppCode As String, ByVal Email As String, ByVal Password As String, ByVal EntityCode As String) As brateRo.ZALNETIA.psWS.LoginInfo Implements brateRo.ZALNETIA.psWS.ServiceSoap.GetLoginInfoByEntity
            Return MyBase.Channel.GetLoginInfoByEntity(AppCode, Email, Password, EntityCode)
        End Function
        
        ''' <summary>
        ''' Returns one Bug for the given Integer id.
        ''' </summary>
        Public Function Bugs_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal BugId As Integer) As brateRo.ZALNETIA.psWS.Bug Implements brateRo.ZALNETIA.psWS.ServiceSoap.Bugs_Load
            Return MyBase.Channel.Bugs_Load(AuthenticationData, BugId)
        End Function
        
        ''' <summary>
        ''' Serializes the full Bug together with the SendEmailAlert string.
        ''' </summary>
        Public Sub Bugs_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Bug As brateRo.ZALNETIA.psWS.Bug, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Bugs_Update
            MyBase.Channel.Bugs_Update(AuthenticationData, Bug, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Statuses come back as a plain String array, not as LookUp objects.
        ''' </summary>
        Public Function Bugs_GetStatuses(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData) As String() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Bugs_GetStatuses
            ' The array order is whatever the service sends; nothing here sorts it.
            Return MyBase.Channel.Bugs_GetStatuses(AuthenticationData)
        End Function
        
        ''' <summary>
        ''' Same four-argument shape as Tests_Add: object, SendEmailAlert, NewNotes.
        ''' </summary>
        Public Function Bugs_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Bug As brateRo.ZALNETIA.psWS.Bug, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Bugs_Add
            Return MyBase.Channel.Bugs_Add(AuthenticationData, Bug, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes a Bug by Integer id alone.
        ''' </summary>
        Public Sub Bugs_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal BugId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Bugs_Delete
            MyBase.Channel.Bugs_Delete(AuthenticationData, BugId)
        End Sub
        
        ''' <summary>
        ''' Returns an array of Bug under the shared LoadByCriteria rules.
        ''' </summary>
        Public Function Bugs_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.Bug() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Bugs_LoadByCriteria
            Return MyBase.Channel.Bugs_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Returns one FunctionalSpec built from the reply.
        ''' </summary>
        Public Function FunctionalSpecs_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal FunctionalSpecId As Integer) As brateRo.ZALNETIA.psWS.FunctionalSpec Implements brateRo.ZALNETIA.psWS.ServiceSoap.FunctionalSpecs_Load
            Return MyBase.Channel.FunctionalSpecs_Load(AuthenticationData, FunctionalSpecId)
        End Function
        
        ''' <summary>
        ''' Returns an array of FunctionalSpec; Condition and Sorting are passed through as text.
        ''' </summary>
        Public Function FunctionalSpecs_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.FunctionalSpec() Implements brateRo.ZALNETIA.psWS.ServiceSoap.FunctionalSpecs_LoadByCriteria
            Return MyBase.Channel.FunctionalSpecs_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the full FunctionalSpec with SendEmailAlert.
        ''' </summary>
        Public Sub FunctionalSpecs_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal FunctionalSpec As brateRo.ZALNETIA.psWS.FunctionalSpec, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.FunctionalSpecs_Update
            MyBase.Channel.FunctionalSpecs_Update(AuthenticationData, FunctionalSpec, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Object, SendEmailAlert, NewNotes, in the same order as the other four-argument Add
        ''' members.
        ''' </summary>
        Public Function FunctionalSpecs_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal FunctionalSpec As brateRo.ZALNETIA.psWS.FunctionalSpec, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.FunctionalSpecs_Add
            Return MyBase.Channel.FunctionalSpecs_Add(AuthenticationData, FunctionalSpec, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes a FunctionalSpec by its Integer id.
        ''' </summary>
        Public Sub FunctionalSpecs_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal FunctionalSpecId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.FunctionalSpecs_Delete
            MyBase.Channel.FunctionalSpecs_Delete(AuthenticationData, FunctionalSpecId)
        End Sub
        
        ''' <summary>
        ''' Returns one Contact for the given id.
        ''' </summary>
        Public Function Contacts_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ContactId As Integer) As brateRo.ZALNETIA.psWS.Contact Implements brateRo.ZALNETIA.psWS.ServiceSoap.Contacts_Load
            Return MyBase.Channel.Contacts_Load(AuthenticationData, ContactId)
        End Function
        
        ''' <summary>
        ''' Returns an array of Contact with the shared paging arguments.
        ''' </summary>
        Public Function Contacts_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.Contact() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Contacts_LoadByCriteria
            Return MyBase.Channel.Contacts_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Serializes the whole Contact together with SendEmailAlert.
        ''' </summary>
        Public Sub Contacts_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Contact As brateRo.ZALNETIA.psWS.Contact, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Contacts_Update
            MyBase.Channel.Contacts_Update(AuthenticationData, Contact, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Same four-argument Add shape; the Integer result is returned unchanged.
        ''' </summary>
        Public Function Contacts_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Contact As brateRo.ZALNETIA.psWS.Contact, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Contacts_Add
            Return MyBase.Channel.Contacts_Add(AuthenticationData, Contact, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes a Contact by Integer id.
        ''' </summary>
        Public Sub Contacts_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ContactId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Contacts_Delete
            MyBase.Channel.Contacts_Delete(AuthenticationData, ContactId)
        End Sub
        
        ''' <summary>
        ''' The id parameter is named TaskId, not ProjectTaskId, which matters only for
        ''' named-argument calls.
        ''' </summary>
        Public Function ProjectTasks_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TaskId As Integer) As brateRo.ZALNETIA.psWS.ProjectTask Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectTasks_Load
            Return MyBase.Channel.ProjectTasks_Load(AuthenticationData, TaskId)
        End Function
        
        ''' <summary>
        ''' Returns an array of ProjectTask under the shared LoadByCriteria rules.
        ''' </summary>
        Public Function ProjectTasks_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.ProjectTask() Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectTasks_LoadByCriteria
            Return MyBase.Channel.ProjectTasks_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Sends the full ProjectTask with the SendEmailAlert string.
        ''' </summary>
        Public Sub ProjectTasks_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ProjectTask As brateRo.ZALNETIA.psWS.ProjectTask, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectTasks_Update
            MyBase.Channel.ProjectTasks_Update(AuthenticationData, ProjectTask, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Object, SendEmailAlert, NewNotes, as in the other Add members of this shape.
        ''' </summary>
        Public Function ProjectTasks_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ProjectTask As brateRo.ZALNETIA.psWS.ProjectTask, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectTasks_Add
            Return MyBase.Channel.ProjectTasks_Add(AuthenticationData, ProjectTask, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes by TaskId alone.
        ''' </summary>
        Public Sub ProjectTasks_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TaskId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectTasks_Delete
            MyBase.Channel.ProjectTasks_Delete(AuthenticationData, TaskId)
        End Sub
        
        ''' <summary>
        ''' Also takes a parameter named TaskId. ProjectTasks and ProjectPlanTasks are separate
        ''' members, though, so an id from one is not routed to the other by anything here.
        ''' </summary>
        Public Function ProjectPlanTasks_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TaskId As Integer) As brateRo.ZALNETIA.psWS.ProjectPlanTask Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlanTasks_Load
            Return MyBase.Channel.ProjectPlanTasks_Load(AuthenticationData, TaskId)
        End Function
        
        ''' <summary>
        ''' Returns an array of ProjectPlanTask with the shared paging arguments.
        ''' </summary>
        Public Function ProjectPlanTasks_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.ProjectPlanTask() Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlanTasks_LoadByCriteria
            Return MyBase.Channel.ProjectPlanTasks_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Serializes the whole ProjectPlanTask with SendEmailAlert.
        ''' </summary>
        Public Sub ProjectPlanTasks_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ProjectPlanTask As brateRo.ZALNETIA.psWS.ProjectPlanTask, ByVal SendEmailAlert As String) Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlanTasks_Update
            MyBase.Channel.ProjectPlanTasks_Update(AuthenticationData, ProjectPlanTask, SendEmailAlert)
        End Sub
        
        ''' <summary>
        ''' Same four-argument Add shape as ProjectTasks_Add.
        ''' </summary>
        Public Function ProjectPlanTasks_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ProjectPlanTask As brateRo.ZALNETIA.psWS.ProjectPlanTask, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlanTasks_Add
            Return MyBase.Channel.ProjectPlanTasks_Add(AuthenticationData, ProjectPlanTask, SendEmailAlert, NewNotes)
        End Function
        
        ''' <summary>
        ''' Deletes a ProjectPlanTask by TaskId.
        ''' </summary>
        Public Sub ProjectPlanTasks_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TaskId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlanTasks_Delete
            MyBase.Channel.ProjectPlanTasks_Delete(AuthenticationData, TaskId)
        End Sub
        
        ''' <summary>
        ''' IncludeInactive is the only filter, a real Boolean, unlike the String flags used
        ''' elsewhere.
        ''' </summary>
        Public Function ProjectPlans_GetListOfProjectPlans(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal IncludeInactive As Boolean) As brateRo.ZALNETIA.psWS.ProjectPlan() Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlans_GetListOfProjectPlans
            Return MyBase.Channel.ProjectPlans_GetListOfProjectPlans(AuthenticationData, IncludeInactive)
        End Function
        
        ''' <summary>
        ''' Takes a whole ProjectPlan object and returns an Integer, passed back unchanged.
        ''' </summary>
        Public Function ProjectPlans_ImportMSProject(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ProjectPlan As brateRo.ZALNETIA.psWS.ProjectPlan) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlans_ImportMSProject
            Return MyBase.Channel.ProjectPlans_ImportMSProject(AuthenticationData, ProjectPlan)
        End Function
        
        ''' <summary>
        ''' The reverse of ProjectPlans_ImportMSProject: an Integer id goes in and a whole
        ''' ProjectPlan comes back.
        ''' </summary>
        Public Function ProjectPlans_ExportMSProject(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal ProjPlanId As Integer) As brateRo.ZALNETIA.psWS.ProjectPlan Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlans_ExportMSProject
            Return MyBase.Channel.ProjectPlans_ExportMSProject(AuthenticationData, ProjPlanId)
        End Function
        
        ''' <summary>
        ''' Returns an array of PPResource for the Entity string given.
        ''' </summary>
        Public Function ProjectPlans_GetListOfResources(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Entity As String) As brateRo.ZALNETIA.psWS.PPResource() Implements brateRo.ZALNETIA.psWS.ServiceSoap.ProjectPlans_GetListOfResources
            Return MyBase.Channel.ProjectPlans_GetListOfResources(AuthenticationData, Entity)
        End Function
        
        ''' <summary>
        ''' Hidden from IntelliSense by EditorBrowsableState.Advanced. The overload taking plain
        ''' arguments builds this request itself.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Attachments_Add(ByVal request As brateRo.ZALNETIA.psWS.Attachments_AddRequest) As brateRo.ZALNETIA.psWS.Attachments_AddResponse Implements brateRo.ZALNETIA.psWS.ServiceSoap.Attachments_Add
            ' Sends the request object as one message and hands back the whole response object.
            Return MyBase.Channel.Attachments_Add(request)
        End Function
        
        ''' <summary>
        ''' Convenience overload that packs the four arguments into an Attachments_AddRequest and
        ''' hands back only the result. It has no Implements clause, so callers holding a
        ''' ServiceSoap reference see only the request overload.
        ''' </summary>
        Public Function Attachments_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Attachment As brateRo.ZALNETIA.psWS.Attachment, ByVal File() As Byte, ByVal SaveOriginal As Boolean) As Integer
            ' A fresh request is built on each call, so nothing from an earlier upload carries
            ' over.
            Dim inValue As brateRo.ZALNETIA.psWS.Attachments_AddRequest = New brateRo.ZALNETIA.psWS.Attachments_AddRequest()
            inValue.AuthenticationData = AuthenticationData
            ' The request holds references to the caller's Attachment and byte array, not copies,
            ' so changing them before serialization finishes alters what is sent.
            inValue.Attachment = Attachment
            ' The whole file is held in memory and sent as one message, so its size is bounded by
            ' the message size limits of the bindings on both sides.
            inValue.File = File
            ' SaveOriginal is a real Boolean here, unlike the String flags on other members.
            inValue.SaveOriginal = SaveOriginal
            ' Calling through the ServiceSoap interface reaches the Implements member above, so
            ' both overloads send the same message over MyBase.Channel.
            Dim retVal As brateRo.ZALNETIA.psWS.Attachments_AddResponse = CType(Me,brateRo.ZALNETIA.psWS.ServiceSoap).Attachments_Add(inValue)
            ' The caller gets only the result field, not the response object.
            Return retVal.Attachments_AddResult
        End Function
        
        ''' <summary>
        ''' Returns the Attachment array for an EntityCode and FKId pair. The file bytes are not
        ''' included; Attachments_GetAttachment fetches them one id at a time.
        ''' </summary>
        Public Function Attachments_GetAttachmentsList(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As brateRo.ZALNETIA.psWS.Attachment() Implements brateRo.ZALNETIA.psWS.ServiceSoap.Attachments_GetAttachmentsList
            Return MyBase.Channel.Attachments_GetAttachmentsList(AuthenticationData, EntityCode, FKId)
        End Function
        
        ''' <summary>
        ''' Hidden from IntelliSense like the Attachments_Add request overload; the plain overload
        ''' below builds the request.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Attachments_GetAttachment(ByVal request As brateRo.ZALNETIA.psWS.Attachments_GetAttachmentRequest) As brateRo.ZALNETIA.psWS.Attachments_GetAttachmentResponse Implements brateRo.ZALNETIA.psWS.ServiceSoap.Attachments_GetAttachment
            ' Returns the whole response object; the plain overload reads a single field from it.
            Return MyBase.Channel.Attachments_GetAttachment(request)
        End Function
        
        ''' <summary>
        ''' Same wrapping pattern as Attachments_Add. The entire attachment comes back as one byte
        ''' array held in memory, and MaxReceivedMessageSize on this client's binding caps how large
        ''' an attachment can be read.
        ''' </summary>
        Public Function Attachments_GetAttachment(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AttachmentId As Integer) As Byte()
            ' A fresh request is built for each call.
            Dim inValue As brateRo.ZALNETIA.psWS.Attachments_GetAttachmentRequest = New brateRo.ZALNETIA.psWS.Attachments_GetAttachmentRequest()
            inValue.AuthenticationData = AuthenticationData
            ' Only the credentials and the id are sent; no range or offset can be asked for, so
            ' the attachment always comes back whole.
            inValue.AttachmentId = AttachmentId
            ' Routed through the interface to the request overload, like Attachments_Add.
            Dim retVal As brateRo.ZALNETIA.psWS.Attachments_GetAttachmentResponse = CType(Me,brateRo.ZALNETIA.psWS.ServiceSoap).Attachments_GetAttachment(inValue)
            ' The byte array is returned as deserialized, with no length or Nothing check here.
            Return retVal.Attachments_GetAttachmentResult
        End Function
        
        ''' <summary>
        ''' Deletes by AttachmentId alone; no EntityCode is needed.
        ''' </summary>
        Public Sub Attachments_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal AttachmentId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Attachments_Delete
            MyBase.Channel.Attachments_Delete(AuthenticationData, AttachmentId)
        End Sub
        
        ''' <summary>
        ''' Uses the same EntityCode and FKId pair as Notes_GetList to select links.
        ''' </summary>
        Public Function TraceabilityLinks_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As brateRo.ZALNETIA.psWS.TraceabilityLink() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TraceabilityLinks_Load
            Return MyBase.Channel.TraceabilityLinks_Load(AuthenticationData, EntityCode, FKId)
        End Function
        
        ''' <summary>
        ''' Serializes the whole TraceabilityLink and returns the Integer from the reply.
        ''' </summary>
        Public Function TraceabilityLinks_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TraceabilityLink As brateRo.ZALNETIA.psWS.TraceabilityLink) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.TraceabilityLinks_Add
            Return MyBase.Channel.TraceabilityLinks_Add(AuthenticationData, TraceabilityLink)
        End Function
        
        ''' <summary>
        ''' Unlike the other Delete members, this takes the whole link object rather than an id.
        ''' </summary>
        Public Sub TraceabilityLinks_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal TraceabilityLink As brateRo.ZALNETIA.psWS.TraceabilityLink) Implements brateRo.ZALNETIA.psWS.ServiceSoap.TraceabilityLinks_Delete
            ' Since the whole link is sent, the object passed must carry whatever values the
            ' service uses to identify the link; an object with only some fields set may match
            ' nothing.
            MyBase.Channel.TraceabilityLinks_Delete(AuthenticationData, TraceabilityLink)
        End Sub
        
        ''' <summary>
        ''' Returns an array of TraceabilityLink under the shared LoadByCriteria rules.
        ''' </summary>
        Public Function TraceabilityLinks_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As brateRo.ZALNETIA.psWS.TraceabilityLink() Implements brateRo.ZALNETIA.psWS.ServiceSoap.TraceabilityLinks_LoadByCriteria
            Return MyBase.Channel.TraceabilityLinks_LoadByCriteria(AuthenticationData, Condition, Sorting, PageSize, PageNumber)
        End Function
        
        ''' <summary>
        ''' Returns one Folder for the given Integer id.
        ''' </summary>
        Public Function Folders_Load(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal FolderId As Integer) As brateRo.ZALNETIA.psWS.Folder Implements brateRo.ZALNETIA.psWS.ServiceSoap.Folders_Load
            Return MyBase.Channel.Folders_Load(AuthenticationData, FolderId)
        End Function
        
        ''' <summary>
        ''' Sends the full Folder; as a Sub it returns nothing.
        ''' </summary>
        Public Sub Folders_Update(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Folder As brateRo.ZALNETIA.psWS.Folder) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Folders_Update
            MyBase.Channel.Folders_Update(AuthenticationData, Folder)
        End Sub
        
        ''' <summary>
        ''' Serializes the Folder and returns the Integer from the reply.
        ''' </summary>
        Public Function Folders_Add(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Folder As brateRo.ZALNETIA.psWS.Folder) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Folders_Add
            Return MyBase.Channel.Folders_Add(AuthenticationData, Folder)
        End Function
        
        ''' <summary>
        ''' Deletes a Folder by Integer id alone.
        ''' </summary>
        Public Sub Folders_Delete(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal FolderId As Integer) Implements brateRo.ZALNETIA.psWS.ServiceSoap.Folders_Delete
            MyBase.Channel.Folders_Delete(AuthenticationData, FolderId)
        End Sub
        
        ''' <summary>
        ''' Hidden from IntelliSense; the plain overload below builds this request from separate
        ''' arguments.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Folders_LoadByCriteria(ByVal request As brateRo.ZALNETIA.psWS.Folders_LoadByCriteriaRequest) As brateRo.ZALNETIA.psWS.Folders_LoadByCriteriaResponse Implements brateRo.ZALNETIA.psWS.ServiceSoap.Folders_LoadByCriteria
            ' Sends the request as one message and returns the whole response object.
            Return MyBase.Channel.Folders_LoadByCriteria(request)
        End Function
        
        ''' <summary>
        ''' Unlike every other LoadByCriteria member, PageSize and PageNumber are Nullable(Of
        ''' Integer) here. A Nothing argument is copied into the request as Nothing rather than
        ''' replaced by a number.
        ''' </summary>
        Public Function Folders_LoadByCriteria(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As System.Nullable(Of Integer), ByVal PageNumber As System.Nullable(Of Integer)) As brateRo.ZALNETIA.psWS.Folder()
            ' A new request is made each time, so paging values from earlier calls are not reused.
            Dim inValue As brateRo.ZALNETIA.psWS.Folders_LoadByCriteriaRequest = New brateRo.ZALNETIA.psWS.Folders_LoadByCriteriaRequest()
            inValue.AuthenticationData = AuthenticationData
            inValue.Condition = Condition
            inValue.Sorting = Sorting
            ' Nothing is substituted for a missing page size, so a caller that passes Nothing gets
            ' whatever the service does without one.
            inValue.PageSize = PageSize
            inValue.PageNumber = PageNumber
            ' Routed through the interface to the request overload, so both overloads send the
            ' same message.
            Dim retVal As brateRo.ZALNETIA.psWS.Folders_LoadByCriteriaResponse = CType(Me,brateRo.ZALNETIA.psWS.ServiceSoap).Folders_LoadByCriteria(inValue)
            ' Only the Folder array is handed back. Any other content of the response object is
            ' dropped by this overload.
            Return retVal.Folders_LoadByCriteriaResult
        End Function
        
        ''' <summary>
        ''' Returns the preference as a single String for the given Code, sent as given.
        ''' </summary>
        Public Function Preferences_GetProjPreferenceByCode(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Code As String) As String Implements brateRo.ZALNETIA.psWS.ServiceSoap.Preferences_GetProjPreferenceByCode
            Return MyBase.Channel.Preferences_GetProjPreferenceByCode(AuthenticationData, Code)
        End Function
        
        ''' <summary>
        ''' Takes a Preference object and returns an Integer, while
        ''' Preferences_DeleteProjectPreference removes by Code, so adding and removing use
        ''' different keys.
        ''' </summary>
        Public Function Preferences_ProjPreferenceAdd(ByVal AuthenticationData As brateRo.ZALNETIA.psWS.AuthenticationData, ByVal Preference As brateRo.ZALNETIA.psWS.Preference) As Integer Implements brateRo.ZALNETIA.psWS.ServiceSoap.Preferences_ProjPreferenceAdd
            Return MyBase.Channel.Preferences_ProjPreferenceAdd(AuthenticationData, Preference)
        End Function
    End Class
End Namespace
