' Declares a WCF SOAP contract of 152 operations for adding, loading, querying, updating and
' deleting records such as schedules, runs, hosts, tests, test cases, bugs, notes, attachments,
' folders and preferences. Most operations take an AuthenticationData object as their first
' argument, so a caller keeps one and passes it on each later call. Every operation carries the
' same three attributes: XmlSerializer formatting with faults, Custom as a known type, and an
' explicit SOAP action built from the contract namespace and the operation name. Reads are split
' between a Load that takes one integer key and a paged LoadByCriteria that takes condition,
' sorting, page size and page number.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' ConfigurationName must match the contract named on an endpoint in the WCF configuration, or
    ''' a client built from configuration cannot find its endpoint. Namespace becomes the XML
    ''' namespace of each request and reply element and the prefix of every Action, so changing it
    ''' breaks calls to the existing service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.pragmaticsw.com/", ConfigurationName:="psWS.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' XmlSerializerFormat makes the XmlSerializer, not the DataContractSerializer, write
        ''' parameters and fault details, so the types used here need public read/write members and
        ''' parameterless constructors. Listing Custom as a known type lets a Custom instance travel
        ''' where a base type is declared. IsOneWay is not set, so this Sub still waits for the
        ''' reply, and a server fault surfaces as an exception at the call.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Preferences_DeleteProjectPreference", ReplyAction:="*")>  _
        Sub Preferences_DeleteProjectPreference(ByVal AuthenticationData As AuthenticationData, ByVal Code As String)
        
        ''' <summary>
        ''' Parameter names become XML element names on the wire, so renaming EntityName changes the
        ''' message the server receives even though VB callers still compile.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Preferences_IsEntityRestricted", ReplyAction:="*")>  _
        Function Preferences_IsEntityRestricted(ByVal AuthenticationData As AuthenticationData, ByVal EntityName As String) As Boolean
        
        ''' <summary>
        ''' Same shape as the entity check, keyed by an extension name; the method name fixes the
        ''' request wrapper element, so a rename needs a matching Name on OperationContract to stay
        ''' compatible.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Preferences_IsExtensionRestricted", ReplyAction:="*")>  _
        Function Preferences_IsExtensionRestricted(ByVal AuthenticationData As AuthenticationData, ByVal ExtensionName As String) As Boolean
        
        ''' <summary>
        ''' Sends the whole AutomationSchedule and gets back an Integer; AutomationSchedules_Load
        ''' takes an Integer AutomationScheduleId to read one back.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_Add", ReplyAction:="*")>  _
        Function AutomationSchedules_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule) As Integer
        
        ''' <summary>
        ''' When the reply holds no element for the result, the XmlSerializer leaves it as Nothing,
        ''' so callers check before using the schedule.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_Load", ReplyAction:="*")>  _
        Function AutomationSchedules_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer) As AutomationSchedule
        
        ''' <summary>
        ''' First of the paged queries; Condition and Sorting are plain strings read by the server,
        ''' and PageSize and PageNumber are sent exactly as passed, with no range check on this
        ''' side.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_LoadByCriteria", ReplyAction:="*")>  _
        Function AutomationSchedules_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationSchedule()
        
        ''' <summary>
        ''' Sends the complete schedule; there is no separate argument naming which fields changed,
        ''' and unlike many updates below it takes no SendEmailAlert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_Update", ReplyAction:="*")>  _
        Sub AutomationSchedules_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationSchedule As AutomationSchedule)
        
        ''' <summary>
        ''' Both Date values go out as xs:dateTime, and the XmlSerializer writes a Utc value with Z,
        ''' a Local value with its offset and an Unspecified value with neither, so the Kind of
        ''' StartDate and EndDate changes how the server reads the range.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_LoadTestsByTimeSpan", ReplyAction:="*")>  _
        Function AutomationSchedules_LoadTestsByTimeSpan(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date) As AutomationSchedule()
        
        ''' <summary>
        ''' Takes the same five arguments in the same order as LoadTestsByTimeSpan but returns only
        ''' a Boolean, so a match can be tested without transferring the array.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_IsTestsByTimeSpanExist", ReplyAction:="*")>  _
        Function AutomationSchedules_IsTestsByTimeSpanExist(ByVal AuthenticationData As AuthenticationData, ByVal AutomationType As String, ByVal AutomationHostName As String, ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
        
        ''' <summary>
        ''' As a request-reply Sub with no result, the only failure it can report is a SOAP fault,
        ''' raised as an exception to the caller.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationSchedules_Delete", ReplyAction:="*")>  _
        Sub AutomationSchedules_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScheduleId As Integer)
        
        ''' <summary>
        ''' Test items follow the same add, load, query, update and delete set as schedules, plus a
        ''' lookup by host name.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationTestItems_Add", ReplyAction:="*")>  _
        Function AutomationTestItems_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem) As Integer
        
        ''' <summary>
        ''' Returns one AutomationTestItem for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationTestItems_Load", ReplyAction:="*")>  _
        Function AutomationTestItems_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer) As AutomationTestItem
        
        ''' <summary>
        ''' Filters by HostName alone and has no paging arguments, so the caller cannot bound the
        ''' size of the returned array.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationTestItems_LoadByHostName", ReplyAction:="*")>  _
        Function AutomationTestItems_LoadByHostName(ByVal AuthenticationData As AuthenticationData, ByVal HostName As String) As AutomationTestItem()
        
        ''' <summary>
        ''' Paged query over test items; the Condition string is carried unchanged inside the SOAP
        ''' body.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationTestItems_LoadByCriteria", ReplyAction:="*")>  _
        Function AutomationTestItems_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationTestItem()
        
        ''' <summary>
        ''' The complete AutomationTestItem is sent; nothing marks which members were edited.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationTestItems_Update", ReplyAction:="*")>  _
        Sub AutomationTestItems_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItem As AutomationTestItem)
        
        ''' <summary>
        ''' Deletes by AutomationTestItemId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationTestItems_Delete", ReplyAction:="*")>  _
        Sub AutomationTestItems_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationTestItemId As Integer)
        
        ''' <summary>
        ''' Automation runs have add, load, query, update and delete, and none of these take the
        ''' SendEmailAlert or NewNotes strings seen on records further down.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationRuns_Add", ReplyAction:="*")>  _
        Function AutomationRuns_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun) As Integer
        
        ''' <summary>
        ''' Returns one AutomationRun for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationRuns_Load", ReplyAction:="*")>  _
        Function AutomationRuns_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer) As AutomationRun
        
        ''' <summary>
        ''' Paged query over automation runs with the shared four-argument shape.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationRuns_LoadByCriteria", ReplyAction:="*")>  _
        Function AutomationRuns_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationRun()
        
        ''' <summary>
        ''' Sends the whole AutomationRun back for update.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationRuns_Update", ReplyAction:="*")>  _
        Sub AutomationRuns_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRun As AutomationRun)
        
        ''' <summary>
        ''' Deletes by AutomationRunId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationRuns_Delete", ReplyAction:="*")>  _
        Sub AutomationRuns_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationRunId As Integer)
        
        ''' <summary>
        ''' Host operations are declared with Update and Delete before Load; declaration order has
        ''' no effect on the wire, since each call is dispatched by its Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationHosts_Add", ReplyAction:="*")>  _
        Function AutomationHosts_Add(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost) As Integer
        
        ''' <summary>
        ''' Sends the whole AutomationHost for update.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationHosts_Update", ReplyAction:="*")>  _
        Sub AutomationHosts_Update(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHost As AutomationHost)
        
        ''' <summary>
        ''' Deletes by AutomationHostId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationHosts_Delete", ReplyAction:="*")>  _
        Sub AutomationHosts_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer)
        
        ''' <summary>
        ''' Returns one AutomationHost for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationHosts_Load", ReplyAction:="*")>  _
        Function AutomationHosts_Load(ByVal AuthenticationData As AuthenticationData, ByVal AutomationHostId As Integer) As AutomationHost
        
        ''' <summary>
        ''' Paged query over automation hosts.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/AutomationHosts_LoadByCriteria", ReplyAction:="*")>  _
        Function AutomationHosts_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As AutomationHost()
        
        ''' <summary>
        ''' Takes only the authentication data and returns a single ServerProperty object, not an
        ''' array.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ServerProperties_GetServerProperties", ReplyAction:="*")>  _
        Function ServerProperties_GetServerProperties(ByVal AuthenticationData As AuthenticationData) As ServerProperty
        
        ''' <summary>
        ''' Addresses a record by the EntityCode string and FKId integer pair that Notes_GetList,
        ''' Attachments_GetAttachmentsList and TraceabilityLinks_Load also use, and answers with a
        ''' Boolean.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Locks_CheckLock", ReplyAction:="*")>  _
        Function Locks_CheckLock(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Boolean
        
        ''' <summary>
        ''' The only operation with no parameters at all, so it can be called before any
        ''' AuthenticationData exists, for example to check that the endpoint answers.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/GetVersion", ReplyAction:="*")>  _
        Function GetVersion() As String
        
        ''' <summary>
        ''' Custom fields are listed per Entity string rather than by integer key or criteria.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/CustomFields_Load", ReplyAction:="*")>  _
        Function CustomFields_Load(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String) As CustomField()
        
        ''' <summary>
        ''' Returns an Integer; CustomFields_AddLookUp takes the same CustomField plus one extra
        ''' string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/CustomFields_Add", ReplyAction:="*")>  _
        Function CustomFields_Add(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField) As Integer
        
        ''' <summary>
        ''' LookUpsValues is a single string, so any list of values has to be packed into it in
        ''' whatever form the server parses.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/CustomFields_AddLookUp", ReplyAction:="*")>  _
        Function CustomFields_AddLookUp(ByVal AuthenticationData As AuthenticationData, ByVal CustomField As CustomField, ByVal LookUpsValues As String) As Integer
        
        ''' <summary>
        ''' Deletes by Entity plus CustomFieldNumber, a two-part key unlike the single-id deletes
        ''' elsewhere in the contract.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/CustomFields_Delete", ReplyAction:="*")>  _
        Sub CustomFields_Delete(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal CustomFieldNumber As Integer)
        
        ''' <summary>
        ''' Returns an array of LookUp for one Entity; LookUps_Update writes back one LookUp under
        ''' the same Entity string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/LookUps_Load", ReplyAction:="*")>  _
        Function LookUps_Load(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String) As LookUp()
        
        ''' <summary>
        ''' Both the Entity string and the LookUp object are needed; the object alone does not
        ''' select the entity here.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/LookUps_Update", ReplyAction:="*")>  _
        Sub LookUps_Update(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal LookUp As LookUp)
        
        ''' <summary>
        ''' SendEmailAlert and NewNotes are strings that follow the record; the same two trailing
        ''' strings appear on the Tests, TestSets, TestConfigurations, Bugs, FunctionalSpecs,
        ''' Contacts, ProjectTasks and ProjectPlanTasks adds. SendEmailAlert is a String, not a
        ''' Boolean, so the text values it accepts are set by the server.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Releases_Add", ReplyAction:="*")>  _
        Function Releases_Add(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by ReleaseId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Releases_Delete", ReplyAction:="*")>  _
        Sub Releases_Delete(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer)
        
        ''' <summary>
        ''' Returns one Release for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Releases_Load", ReplyAction:="*")>  _
        Function Releases_Load(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer) As Release
        
        ''' <summary>
        ''' Paged query over releases.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Releases_LoadByCriteria", ReplyAction:="*")>  _
        Function Releases_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Release()
        
        ''' <summary>
        ''' Takes SendEmailAlert but not NewNotes; the notes string is an argument of the add only.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Releases_Update", ReplyAction:="*")>  _
        Sub Releases_Update(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Same record, alert string and notes string order as Releases_Add.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Tests_Add", ReplyAction:="*")>  _
        Function Tests_Add(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by TestId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Tests_Delete", ReplyAction:="*")>  _
        Sub Tests_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer)
        
        ''' <summary>
        ''' Returns one Test for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Tests_Load", ReplyAction:="*")>  _
        Function Tests_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer) As Test
        
        ''' <summary>
        ''' Paged query over tests.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Tests_LoadByCriteria", ReplyAction:="*")>  _
        Function Tests_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Test()
        
        ''' <summary>
        ''' Update with the alert string and no notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Tests_Update", ReplyAction:="*")>  _
        Sub Tests_Update(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Takes SendEmailAlert without NewNotes, as do TestSetItems_Add and TestRuns_Add.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSteps_Add", ReplyAction:="*")>  _
        Function TestSteps_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String) As Integer
        
        ''' <summary>
        ''' Deletes by TestStepId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSteps_Delete", ReplyAction:="*")>  _
        Sub TestSteps_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer)
        
        ''' <summary>
        ''' Returns one TestStep for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSteps_Load", ReplyAction:="*")>  _
        Function TestSteps_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer) As TestStep
        
        ''' <summary>
        ''' Paged query over test steps.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSteps_LoadByCriteria", ReplyAction:="*")>  _
        Function TestSteps_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestStep()
        
        ''' <summary>
        ''' Sends the whole TestStep with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSteps_Update", ReplyAction:="*")>  _
        Sub TestSteps_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Record, alert string and notes string, in the same order as the other adds that take
        ''' notes.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSets_Add", ReplyAction:="*")>  _
        Function TestSets_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by TestSetId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSets_Delete", ReplyAction:="*")>  _
        Sub TestSets_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer)
        
        ''' <summary>
        ''' Returns one TestSet for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSets_Load", ReplyAction:="*")>  _
        Function TestSets_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestSetId As Integer) As TestSet
        
        ''' <summary>
        ''' Paged query over test sets.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSets_LoadByCriteria", ReplyAction:="*")>  _
        Function TestSets_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestSet()
        
        ''' <summary>
        ''' Sends the whole TestSet with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSets_Update", ReplyAction:="*")>  _
        Sub TestSets_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestSet As TestSet, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Alert string only, no notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSetItems_Add", ReplyAction:="*")>  _
        Function TestSetItems_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String) As Integer
        
        ''' <summary>
        ''' Deletes by TestSetItemId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSetItems_Delete", ReplyAction:="*")>  _
        Sub TestSetItems_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer)
        
        ''' <summary>
        ''' Returns one TestSetItem for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSetItems_Load", ReplyAction:="*")>  _
        Function TestSetItems_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItemId As Integer) As TestSetItem
        
        ''' <summary>
        ''' Paged query over test set items.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSetItems_LoadByCriteria", ReplyAction:="*")>  _
        Function TestSetItems_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestSetItem()
        
        ''' <summary>
        ''' Sends the whole TestSetItem with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestSetItems_Update", ReplyAction:="*")>  _
        Sub TestSetItems_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestSetItem As TestSetItem, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Record, alert string and notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestConfigurations_Add", ReplyAction:="*")>  _
        Function TestConfigurations_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by TestConfigurationId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestConfigurations_Delete", ReplyAction:="*")>  _
        Sub TestConfigurations_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer)
        
        ''' <summary>
        ''' Returns one TestConfiguration for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestConfigurations_Load", ReplyAction:="*")>  _
        Function TestConfigurations_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestConfigurationId As Integer) As TestConfiguration
        
        ''' <summary>
        ''' Paged query over test configurations.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestConfigurations_LoadByCriteria", ReplyAction:="*")>  _
        Function TestConfigurations_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestConfiguration()
        
        ''' <summary>
        ''' Sends the whole TestConfiguration with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestConfigurations_Update", ReplyAction:="*")>  _
        Sub TestConfigurations_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestConfiguration As TestConfiguration, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Test runs have add, load, query and update here, but no delete operation.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRuns_Add", ReplyAction:="*")>  _
        Function TestRuns_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String) As Integer
        
        ''' <summary>
        ''' Returns one TestRun for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRuns_Load", ReplyAction:="*")>  _
        Function TestRuns_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestRunId As Integer) As TestRun
        
        ''' <summary>
        ''' Paged query over test runs.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRuns_LoadByCriteria", ReplyAction:="*")>  _
        Function TestRuns_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestRun()
        
        ''' <summary>
        ''' Sends the whole TestRun with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRuns_Update", ReplyAction:="*")>  _
        Sub TestRuns_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestRun As TestRun, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Run items and run results have only load, query and update in this contract; there is no
        ''' add or delete for either.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRunItems_Load", ReplyAction:="*")>  _
        Function TestRunItems_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItemId As Integer) As TestRunItem
        
        ''' <summary>
        ''' Paged query over test run items.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRunItems_LoadByCriteria", ReplyAction:="*")>  _
        Function TestRunItems_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestRunItem()
        
        ''' <summary>
        ''' Sends the whole TestRunItem with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRunItems_Update", ReplyAction:="*")>  _
        Sub TestRunItems_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestRunItem As TestRunItem, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Returns one TestRunResult for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRunResults_Load", ReplyAction:="*")>  _
        Function TestRunResults_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResultId As Integer) As TestRunResult
        
        ''' <summary>
        ''' Paged query over test run results.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRunResults_LoadByCriteria", ReplyAction:="*")>  _
        Function TestRunResults_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestRunResult()
        
        ''' <summary>
        ''' Sends the whole TestRunResult with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestRunResults_Update", ReplyAction:="*")>  _
        Sub TestRunResults_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResult As TestRunResult, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' The parameter is spelled authenticationData with a lower-case a, and XML element names
        ''' are case sensitive, so this spelling is part of the message and must stay as written.
        ''' Returns a Grid array for one formName.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/EntityMetadata_GetAll", ReplyAction:="*")>  _
        Function EntityMetadata_GetAll(ByVal authenticationData As AuthenticationData, ByVal formName As String) As Grid()
        
        ''' <summary>
        ''' Carries credentials as userId, passCode and appCode strings instead of
        ''' AuthenticationData. SCMChangeListFile_Add takes the same four details in the order
        ''' Comment, Revision, Author, FilePath, so SCMUpdate(u, p, a, "msg", "dev1", "42", path)
        ''' maps to SCMChangeListFile_Add(auth, "msg", "42", "dev1", path, id), with author and
        ''' revision swapped in position.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMUpdate", ReplyAction:="*")>  _
        Function SCMUpdate(ByVal userId As String, ByVal passCode As String, ByVal appCode As String, ByVal commentText As String, ByVal author As String, ByVal revision As String, ByVal filePath As String) As Integer
        
        ''' <summary>
        ''' WCF sends a ByRef parameter in the request and reads it back from the reply, overwriting
        ''' the caller's variable, so after this call both AuthenticationData and Description may
        ''' hold values the server returned.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeLists_Add", ReplyAction:="*")>  _
        Function SCMChangeLists_Add(ByRef AuthenticationData As AuthenticationData, ByRef Description As String) As Integer
        
        ''' <summary>
        ''' Both arguments are ByRef; if a property is passed, VB writes the returned value back
        ''' through its setter, and a plain expression only updates a temporary.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeLists_Delete", ReplyAction:="*")>  _
        Sub SCMChangeLists_Delete(ByRef AuthenticationData As AuthenticationData, ByRef ChangeListId As Integer)
        
        ''' <summary>
        ''' Only AuthenticationData is ByRef here; ChangeListId is ByVal, yet the result is an
        ''' array, so one id can come back as several SCMChangeList items.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeLists_Load", ReplyAction:="*")>  _
        Function SCMChangeLists_Load(ByRef AuthenticationData As AuthenticationData, ByVal ChangeListId As Integer) As SCMChangeList()
        
        ''' <summary>
        ''' The paged query takes every argument ByVal, so nothing is copied back to the caller.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeLists_LoadByCriteria", ReplyAction:="*")>  _
        Function SCMChangeLists_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As SCMChangeList()
        
        ''' <summary>
        ''' Every argument is ByVal, including ChangeListID, whose capital ID spelling is also the
        ''' element name on the wire.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeListFile_Add", ReplyAction:="*")>  _
        Function SCMChangeListFile_Add(ByVal AuthenticationData As AuthenticationData, ByVal Comment As String, ByVal Revision As String, ByVal Author As String, ByVal FilePath As String, ByVal ChangeListID As Integer) As Integer
        
        ''' <summary>
        ''' Both arguments are ByRef, so the caller's ChangeListFileId variable takes whatever the
        ''' reply carries.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeListFile_Delete", ReplyAction:="*")>  _
        Sub SCMChangeListFile_Delete(ByRef AuthenticationData As AuthenticationData, ByRef ChangeListFileId As Integer)
        
        ''' <summary>
        ''' Both arguments are ByRef, and one ChangeListFileId returns an array of
        ''' SCMChangeListFile.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeListFile_Load", ReplyAction:="*")>  _
        Function SCMChangeListFile_Load(ByRef AuthenticationData As AuthenticationData, ByRef ChangeListFileId As Integer) As SCMChangeListFile()
        
        ''' <summary>
        ''' Paged query over change list files, all arguments ByVal.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SCMChangeListFile_LoadByCriteria", ReplyAction:="*")>  _
        Function SCMChangeListFile_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As SCMChangeListFile()
        
        ''' <summary>
        ''' Returns one TestCase for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestCases_Load", ReplyAction:="*")>  _
        Function TestCases_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer) As TestCase
        
        ''' <summary>
        ''' Paged query over test cases.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestCases_LoadByCriteria", ReplyAction:="*")>  _
        Function TestCases_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestCase()
        
        ''' <summary>
        ''' Deletes by TestCaseId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestCases_Delete", ReplyAction:="*")>  _
        Sub TestCases_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer)
        
        ''' <summary>
        ''' Filters by an AutomationScriptUNC string and returns an unpaged array.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestCases_LoadByUNC", ReplyAction:="*")>  _
        Function TestCases_LoadByUNC(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScriptUNC As String) As TestCase()
        
        ''' <summary>
        ''' Takes two string flags, SendEmailAlert then CreateDefectUponFailedTestCase; both are
        ''' String, so swapping them still compiles and only changes behaviour.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestCases_Update", ReplyAction:="*")>  _
        Sub TestCases_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String)
        
        ''' <summary>
        ''' The same two flags in the same order as TestCases_Update, then NewNotes, for five
        ''' arguments in total.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TestCases_Add", ReplyAction:="*")>  _
        Function TestCases_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' A Sub that only sends an Audit and returns nothing.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Audits_Add", ReplyAction:="*")>  _
        Sub Audits_Add(ByVal AuthenticationData As AuthenticationData, ByVal Audit As Audit)
        
        ''' <summary>
        ''' Takes Where and OrderBy strings instead of Condition and Sorting and has no paging
        ''' arguments, so the whole match set comes back in one reply.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Audits_LoadElevated", ReplyAction:="*")>  _
        Function Audits_LoadElevated(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal Where As String, ByVal OrderBy As String) As Audit()
        
        ''' <summary>
        ''' Notes have add, list, get, update and delete; this add returns an Integer.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Notes_Add", ReplyAction:="*")>  _
        Function Notes_Add(ByVal AuthenticationData As AuthenticationData, ByVal Notes As Notes) As Integer
        
        ''' <summary>
        ''' Lists notes by EntityCode and FKId, the pair also used by locks, attachments and
        ''' traceability links.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Notes_GetList", ReplyAction:="*")>  _
        Function Notes_GetList(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Notes()
        
        ''' <summary>
        ''' Needs EntityCode as well as NoteId, as Notes_Delete does, so the id alone does not
        ''' address a note.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Notes_Get", ReplyAction:="*")>  _
        Function Notes_Get(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer) As Notes
        
        ''' <summary>
        ''' A Function returning a Notes object, unlike the Subs that update other records; its
        ''' parameter is named Note, which is also the element name.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Notes_Update", ReplyAction:="*")>  _
        Function Notes_Update(ByVal AuthenticationData As AuthenticationData, ByVal Note As Notes) As Notes
        
        ''' <summary>
        ''' Deletes by EntityCode plus NoteId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Notes_Delete", ReplyAction:="*")>  _
        Sub Notes_Delete(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer)
        
        ''' <summary>
        ''' DbLogs_Add and PerfLogs_Add only send a record; neither has a read operation in this
        ''' contract.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/DbLogs_Add", ReplyAction:="*")>  _
        Sub DbLogs_Add(ByVal AuthenticationData As AuthenticationData, ByVal DbLog As DbLog)
        
        ''' <summary>
        ''' Sends one PerfLog and returns nothing.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/PerfLogs_Add", ReplyAction:="*")>  _
        Sub PerfLogs_Add(ByVal AuthenticationData As AuthenticationData, ByVal PerfLog As PerfLog)
        
        ''' <summary>
        ''' Sends a User and returns an Integer.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/User_Add", ReplyAction:="*")>  _
        Function User_Add(ByVal AuthenticationData As AuthenticationData, ByVal User As User) As Integer
        
        ''' <summary>
        ''' User_GetIdByEmail and User_GetEmailById are inverse lookups: one maps an Email string to
        ''' an Integer, the other maps an Integer UserId back to a String.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/User_GetIdByEmail", ReplyAction:="*")>  _
        Function User_GetIdByEmail(ByVal AuthenticationData As AuthenticationData, ByVal Email As String) As Integer
        
        ''' <summary>
        ''' Returns the email String for an Integer UserId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/User_GetEmailById", ReplyAction:="*")>  _
        Function User_GetEmailById(ByVal AuthenticationData As AuthenticationData, ByVal UserId As Integer) As String
        
        ''' <summary>
        ''' The only parameter is named authData, so any project selection has to travel inside the
        ''' AuthenticationData object; renaming it to match other operations would change the
        ''' element name.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/User_GetByProject", ReplyAction:="*")>  _
        Function User_GetByProject(ByVal authData As AuthenticationData) As User()
        
        ''' <summary>
        ''' To is a reserved word in VB, so the brackets escape it; the parameter and its element
        ''' are still named To. From, CC, Subject and EmailBody are each a single string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/SendEmail", ReplyAction:="*")>  _
        Sub SendEmail(ByVal AuthenticationData As AuthenticationData, ByVal From As String, ByVal [To] As String, ByVal CC As String, ByVal Subject As String, ByVal EmailBody As String)
        
        ''' <summary>
        ''' Takes AppCode, Email and Password directly, with no AuthenticationData, and returns a
        ''' LoginInfo.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/GetLoginInfo", ReplyAction:="*")>  _
        Function GetLoginInfo(ByVal AppCode As String, ByVal Email As String, ByVal Password As String) As LoginInfo
        
        ''' <summary>
        ''' Same three strings as GetLoginInfo plus EntityCode as the fourth argument.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/GetLoginInfoByEntity", ReplyAction:="*")>  _
        Function GetLoginInfoByEntity(ByVal AppCode As String, ByVal Email As String, ByVal Password As String, ByVal EntityCode As String) As LoginInfo
        
        ''' <summary>
        ''' Returns one Bug for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Bugs_Load", ReplyAction:="*")>  _
        Function Bugs_Load(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer) As Bug
        
        ''' <summary>
        ''' Sends the whole Bug with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Bugs_Update", ReplyAction:="*")>  _
        Sub Bugs_Update(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Takes only the authentication data and returns a plain String array.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Bugs_GetStatuses", ReplyAction:="*")>  _
        Function Bugs_GetStatuses(ByVal AuthenticationData As AuthenticationData) As String()
        
        ''' <summary>
        ''' Record, alert string and notes string, as on the other adds that take notes.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Bugs_Add", ReplyAction:="*")>  _
        Function Bugs_Add(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by BugId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Bugs_Delete", ReplyAction:="*")>  _
        Sub Bugs_Delete(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer)
        
        ''' <summary>
        ''' Paged query over bugs.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Bugs_LoadByCriteria", ReplyAction:="*")>  _
        Function Bugs_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Bug()
        
        ''' <summary>
        ''' Returns one FunctionalSpec for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/FunctionalSpecs_Load", ReplyAction:="*")>  _
        Function FunctionalSpecs_Load(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer) As FunctionalSpec
        
        ''' <summary>
        ''' Paged query over functional specs.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/FunctionalSpecs_LoadByCriteria", ReplyAction:="*")>  _
        Function FunctionalSpecs_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As FunctionalSpec()
        
        ''' <summary>
        ''' Sends the whole FunctionalSpec with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/FunctionalSpecs_Update", ReplyAction:="*")>  _
        Sub FunctionalSpecs_Update(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Record, alert string and notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/FunctionalSpecs_Add", ReplyAction:="*")>  _
        Function FunctionalSpecs_Add(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpec As FunctionalSpec, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by FunctionalSpecId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/FunctionalSpecs_Delete", ReplyAction:="*")>  _
        Sub FunctionalSpecs_Delete(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer)
        
        ''' <summary>
        ''' Returns one Contact for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Contacts_Load", ReplyAction:="*")>  _
        Function Contacts_Load(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer) As Contact
        
        ''' <summary>
        ''' Paged query over contacts.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Contacts_LoadByCriteria", ReplyAction:="*")>  _
        Function Contacts_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Contact()
        
        ''' <summary>
        ''' Sends the whole Contact with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Contacts_Update", ReplyAction:="*")>  _
        Sub Contacts_Update(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Record, alert string and notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Contacts_Add", ReplyAction:="*")>  _
        Function Contacts_Add(ByVal AuthenticationData As AuthenticationData, ByVal Contact As Contact, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by ContactId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Contacts_Delete", ReplyAction:="*")>  _
        Sub Contacts_Delete(ByVal AuthenticationData As AuthenticationData, ByVal ContactId As Integer)
        
        ''' <summary>
        ''' The key parameter is named TaskId, the same name the ProjectPlanTasks operations use.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectTasks_Load", ReplyAction:="*")>  _
        Function ProjectTasks_Load(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer) As ProjectTask
        
        ''' <summary>
        ''' Paged query over project tasks.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectTasks_LoadByCriteria", ReplyAction:="*")>  _
        Function ProjectTasks_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As ProjectTask()
        
        ''' <summary>
        ''' Sends the whole ProjectTask with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectTasks_Update", ReplyAction:="*")>  _
        Sub ProjectTasks_Update(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Record, alert string and notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectTasks_Add", ReplyAction:="*")>  _
        Function ProjectTasks_Add(ByVal AuthenticationData As AuthenticationData, ByVal ProjectTask As ProjectTask, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by TaskId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectTasks_Delete", ReplyAction:="*")>  _
        Sub ProjectTasks_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
        
        ''' <summary>
        ''' Shares the TaskId parameter name with ProjectTasks_Load, so the Action, not the
        ''' argument, decides which kind of task is addressed.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlanTasks_Load", ReplyAction:="*")>  _
        Function ProjectPlanTasks_Load(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer) As ProjectPlanTask
        
        ''' <summary>
        ''' Paged query over project plan tasks.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlanTasks_LoadByCriteria", ReplyAction:="*")>  _
        Function ProjectPlanTasks_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As ProjectPlanTask()
        
        ''' <summary>
        ''' Sends the whole ProjectPlanTask with the alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlanTasks_Update", ReplyAction:="*")>  _
        Sub ProjectPlanTasks_Update(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String)
        
        ''' <summary>
        ''' Record, alert string and notes string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlanTasks_Add", ReplyAction:="*")>  _
        Function ProjectPlanTasks_Add(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlanTask As ProjectPlanTask, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
        
        ''' <summary>
        ''' Deletes by TaskId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlanTasks_Delete", ReplyAction:="*")>  _
        Sub ProjectPlanTasks_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TaskId As Integer)
        
        ''' <summary>
        ''' The IncludeInactive Boolean is the only filter; the result is an unpaged ProjectPlan
        ''' array.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlans_GetListOfProjectPlans", ReplyAction:="*")>  _
        Function ProjectPlans_GetListOfProjectPlans(ByVal AuthenticationData As AuthenticationData, ByVal IncludeInactive As Boolean) As ProjectPlan()
        
        ''' <summary>
        ''' Takes a whole ProjectPlan and returns an Integer; ProjectPlans_ExportMSProject goes the
        ''' other way, from a ProjPlanId to a ProjectPlan.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlans_ImportMSProject", ReplyAction:="*")>  _
        Function ProjectPlans_ImportMSProject(ByVal AuthenticationData As AuthenticationData, ByVal ProjectPlan As ProjectPlan) As Integer
        
        ''' <summary>
        ''' Returns one ProjectPlan for its ProjPlanId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlans_ExportMSProject", ReplyAction:="*")>  _
        Function ProjectPlans_ExportMSProject(ByVal AuthenticationData As AuthenticationData, ByVal ProjPlanId As Integer) As ProjectPlan
        
        ''' <summary>
        ''' Returns a PPResource array for one Entity string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/ProjectPlans_GetListOfResources", ReplyAction:="*")>  _
        Function ProjectPlans_GetListOfResources(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String) As PPResource()
        
        ''' <summary>
        ''' Takes a single Attachments_AddRequest and returns an Attachments_AddResponse, so its
        ''' inputs and outputs are members of those types rather than method parameters;
        ''' Attachments_GetAttachment and Folders_LoadByCriteria follow the same pattern.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Attachments_Add", ReplyAction:="*")>  _
        Function Attachments_Add(ByVal request As Attachments_AddRequest) As Attachments_AddResponse
        
        ''' <summary>
        ''' Lists attachments by the EntityCode and FKId pair.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Attachments_GetAttachmentsList", ReplyAction:="*")>  _
        Function Attachments_GetAttachmentsList(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Attachment()
        
        ''' <summary>
        ''' Request and response are wrapped in their own types, as with Attachments_Add.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Attachments_GetAttachment", ReplyAction:="*")>  _
        Function Attachments_GetAttachment(ByVal request As Attachments_GetAttachmentRequest) As Attachments_GetAttachmentResponse
        
        ''' <summary>
        ''' Deletes by AttachmentId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Attachments_Delete", ReplyAction:="*")>  _
        Sub Attachments_Delete(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer)
        
        ''' <summary>
        ''' Returns the links for one record addressed by EntityCode and FKId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TraceabilityLinks_Load", ReplyAction:="*")>  _
        Function TraceabilityLinks_Load(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As TraceabilityLink()
        
        ''' <summary>
        ''' Sends a TraceabilityLink and returns an Integer.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TraceabilityLinks_Add", ReplyAction:="*")>  _
        Function TraceabilityLinks_Add(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink) As Integer
        
        ''' <summary>
        ''' Takes the whole TraceabilityLink rather than an id, so the server picks the link from
        ''' what the object carries.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TraceabilityLinks_Delete", ReplyAction:="*")>  _
        Sub TraceabilityLinks_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TraceabilityLink As TraceabilityLink)
        
        ''' <summary>
        ''' Paged query over traceability links.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/TraceabilityLinks_LoadByCriteria", ReplyAction:="*")>  _
        Function TraceabilityLinks_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TraceabilityLink()
        
        ''' <summary>
        ''' Returns one Folder for its integer key.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Folders_Load", ReplyAction:="*")>  _
        Function Folders_Load(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer) As Folder
        
        ''' <summary>
        ''' Sends the whole Folder with no alert string.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Folders_Update", ReplyAction:="*")>  _
        Sub Folders_Update(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder)
        
        ''' <summary>
        ''' Sends a Folder and returns an Integer.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Folders_Add", ReplyAction:="*")>  _
        Function Folders_Add(ByVal AuthenticationData As AuthenticationData, ByVal Folder As Folder) As Integer
        
        ''' <summary>
        ''' Deletes by FolderId.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Folders_Delete", ReplyAction:="*")>  _
        Sub Folders_Delete(ByVal AuthenticationData As AuthenticationData, ByVal FolderId As Integer)
        
        ''' <summary>
        ''' Unlike each other LoadByCriteria in this contract, it uses request and response types,
        ''' so its query arguments sit inside Folders_LoadByCriteriaRequest.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Folders_LoadByCriteria", ReplyAction:="*")>  _
        Function Folders_LoadByCriteria(ByVal request As Folders_LoadByCriteriaRequest) As Folders_LoadByCriteriaResponse
        
        ''' <summary>
        ''' Returns a String for a Code, the same key that Preferences_DeleteProjectPreference
        ''' takes.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Preferences_GetProjPreferenceByCode", ReplyAction:="*")>  _
        Function Preferences_GetProjPreferenceByCode(ByVal AuthenticationData As AuthenticationData, ByVal Code As String) As String
        
        ''' <summary>
        ''' Takes a Preference object and returns an Integer; preferences have add, read by code and
        ''' delete by code, but no update in this contract.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Custom)),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://www.pragmaticsw.com/Preferences_ProjPreferenceAdd", ReplyAction:="*")>  _
        Function Preferences_ProjPreferenceAdd(ByVal AuthenticationData As AuthenticationData, ByVal Preference As Preference) As Integer
        
    End Interface
    
End Namespace
