Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each event here reports the end of one asynchronous call, named by the text before
        ''' "Completed". Its handler type fixes the arguments every subscriber receives, so changing
        ''' a handler type changes all code attached to that event.
        ''' </summary>
        Public Event AutomationSchedules_AddCompleted As AutomationSchedules_AddCompletedEventHandler
        
        ''' <summary>
        ''' A subscriber attached with AddHandler must take exactly the parameter list of the
        ''' handler type. A method using Handles also needs a WithEvents variable of type Service.
        ''' </summary>
        Public Event AutomationSchedules_LoadCompleted As AutomationSchedules_LoadCompletedEventHandler
        
        ''' <summary>
        ''' Load and LoadByCriteria are separate events with separate handler types. A handler
        ''' attached to one of them does not run when the other is raised.
        ''' </summary>
        Public Event AutomationSchedules_LoadByCriteriaCompleted As AutomationSchedules_LoadByCriteriaCompletedEventHandler
        
        Public Event AutomationSchedules_UpdateCompleted As AutomationSchedules_UpdateCompletedEventHandler
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent does nothing when no handler is attached. A completion that
        ''' nobody subscribed to is therefore dropped without any error.
        ''' </summary>
        Public Event AutomationSchedules_LoadTestsByTimeSpanCompleted As AutomationSchedules_LoadTestsByTimeSpanCompletedEventHandler
        
        ''' <summary>
        ''' Among the schedule events, this one and the time-span load above are the two outside the
        ''' Add, Load, LoadByCriteria, Update and Delete set shared with the Runs group.
        ''' </summary>
        Public Event AutomationSchedules_IsTestsByTimeSpanExistCompleted As AutomationSchedules_IsTestsByTimeSpanExistCompletedEventHandler
        
        Public Event AutomationSchedules_DeleteCompleted As AutomationSchedules_DeleteCompletedEventHandler
        
        ''' <summary>
        ''' Each entity group keeps the same naming pattern. For an event named X_Completed, the
        ''' handler type is named X_CompletedEventHandler, so a new event must follow it or be
        ''' declared with a differently named type.
        ''' </summary>
        Public Event AutomationTestItems_AddCompleted As AutomationTestItems_AddCompletedEventHandler
        
        ''' <summary>
        ''' Only code inside Service can use RaiseEvent on these events, and because the class is
        ''' Partial, that includes any of its parts. Other classes can only add or remove handlers.
        ''' </summary>
        Public Event AutomationTestItems_LoadCompleted As AutomationTestItems_LoadCompletedEventHandler
        
        ''' <summary>
        ''' The TestItems group has three load events, one more than most groups here. A caller must
        ''' attach to the one that matches the call it started.
        ''' </summary>
        Public Event AutomationTestItems_LoadByHostNameCompleted As AutomationTestItems_LoadByHostNameCompletedEventHandler
        
        Public Event AutomationTestItems_LoadByCriteriaCompleted As AutomationTestItems_LoadByCriteriaCompletedEventHandler
        
        Public Event AutomationTestItems_UpdateCompleted As AutomationTestItems_UpdateCompletedEventHandler
        
        Public Event AutomationTestItems_DeleteCompleted As AutomationTestItems_DeleteCompletedEventHandler
        
        ''' <summary>
        ''' The Runs group keeps the common five-event set: Add, Load, LoadByCriteria, Update and
        ''' Delete.
        ''' </summary>
        Public Event AutomationRuns_AddCompleted As AutomationRuns_AddCompletedEventHandler
        
        Public Event AutomationRuns_LoadCompleted As AutomationRuns_LoadCompletedEventHandler
        
        Public Event AutomationRuns_LoadByCriteriaCompleted As AutomationRuns_LoadByCriteriaCompletedEventHandler
        
        Public Event AutomationRuns_UpdateCompleted As AutomationRuns_UpdateCompletedEventHandler
        
        Public Event AutomationRuns_DeleteCompleted As AutomationRuns_DeleteCompletedEventHandler
        
        ''' <summary>
        ''' The Hosts group declares the same five events as Runs, but in a different order.
        ''' Declaration order has no effect on how events are wired or raised, so reordering these
        ''' lines is harmless.
        ''' </summary>
        Public Event AutomationHosts_AddCompleted As AutomationHosts_AddCompletedEventHandler
        
        Public Event AutomationHosts_UpdateCompleted As AutomationHosts_UpdateCompletedEventHandler
        
        Public Event AutomationHosts_DeleteCompleted As AutomationHosts_DeleteCompletedEventHandler
        
        Public Event AutomationHosts_LoadCompleted As AutomationHosts_LoadCompletedEventHandler
        
        Public Event AutomationHosts_LoadByCriteriaCompleted As AutomationHosts_LoadByCriteriaCompletedEventHandler
        
        ''' <summary>
        ''' The ServerProperties and Locks groups each declare a single completion event.
        ''' </summary>
        Public Event ServerProperties_GetServerPropertiesCompleted As ServerProperties_GetServerPropertiesCompletedEventHandler
        
        Public Event Locks_CheckLockCompleted As Locks_CheckLockCompletedEventHandler
        
        ''' <summary>
        ''' This event has no group prefix, unlike the others, so it will not show up when searching
        ''' by an entity prefix.
        ''' </summary>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        ''' <summary>
        ''' AddLookUp and Add in the CustomFields group are distinct events. A handler for one
        ''' receives nothing when the other completes.
        ''' </summary>
        Public Event CustomFields_LoadCompleted As CustomFields_LoadCompletedEventHandler
        
        Public Event CustomFields_AddCompleted As CustomFields_AddCompletedEventHandler
        
        Public Event CustomFields_AddLookUpCompleted As CustomFields_AddLookUpCompletedEventHandler
        
        Public Event CustomFields_DeleteCompleted As CustomFields_DeleteCompletedEventHandler
        
        ''' <summary>
        ''' The LookUps group declares only Load and Update.
        ''' </summary>
        Public Event LookUps_LoadCompleted As LookUps_LoadCompletedEventHandler
        
        Public Event LookUps_UpdateCompleted As LookUps_UpdateCompletedEventHandler
        
        ''' <summary>
        ''' The Releases, Tests, TestSteps, TestSets and TestSetItems groups each declare Add,
        ''' Delete, Load, LoadByCriteria and Update, in that order. A group copied from any of them
        ''' keeps the same sequence.
        ''' </summary>
        Public Event Releases_AddCompleted As Releases_AddCompletedEventHandler
        
        Public Event Releases_DeleteCompleted As Releases_DeleteCompletedEventHandler
        
        Public Event Releases_LoadCompleted As Releases_LoadCompletedEventHandler
        
        Public Event Releases_LoadByCriteriaCompleted As Releases_LoadByCriteriaCompletedEventHandler
        
        Public Event Releases_UpdateCompleted As Releases_UpdateCompletedEventHandler
        
        Public Event Tests_AddCompleted As Tests_AddCompletedEventHandler
        
        Public Event Tests_DeleteCompleted As Tests_DeleteCompletedEventHandler
        
        Public Event Tests_LoadCompleted As Tests_LoadCompletedEventHandler
        
        Public Event Tests_LoadByCriteriaCompleted As Tests_LoadByCriteriaCompletedEventHandler
        
        Public Event Tests_UpdateCompleted As Tests_UpdateCompletedEventHandler
        
        Public Event TestSteps_AddCompleted As TestSteps_AddCompletedEventHandler
        
        Public Event TestSteps_DeleteCompleted As TestSteps_DeleteCompletedEventHandler
        
        Public Event TestSteps_LoadCompleted As TestSteps_LoadCompletedEventHandler
        
        Public Event TestSteps_LoadByCriteriaCompleted As TestSteps_LoadByCriteriaCompletedEventHandler
        
        Public Event TestSteps_UpdateCompleted As TestSteps_UpdateCompletedEventHandler
        
        Public Event TestSets_AddCompleted As TestSets_AddCompletedEventHandler
        
        Public Event TestSets_DeleteCompleted As TestSets_DeleteCompletedEventHandler
        
        Public Event TestSets_LoadCompleted As TestSets_LoadCompletedEventHandler
        
        Public Event TestSets_LoadByCriteriaCompleted As TestSets_LoadByCriteriaCompletedEventHandler
        
        Public Event TestSets_UpdateCompleted As TestSets_UpdateCompletedEventHandler
        
        Public Event TestSetItems_AddCompleted As TestSetItems_AddCompletedEventHandler
        
        Public Event TestSetItems_DeleteCompleted As TestSetItems_DeleteCompletedEventHandler
        
        Public Event TestSetItems_LoadCompleted As TestSetItems_LoadCompletedEventHandler
        
        Public Event TestSetItems_LoadByCriteriaCompleted As TestSetItems_LoadByCriteriaCompletedEventHandler
        
        Public Event TestSetItems_UpdateCompleted As TestSetItems_UpdateCompletedEventHandler
        
        Public Event TestConfigurations_AddCompleted As TestConfigurations_AddCompletedEventHandler
        
        Public Event TestConfigurations_DeleteCompleted As TestConfigurations_DeleteCompletedEventHandler
        
        ''' <summary>
        ''' The Service instance holds a reference to every handler attached here until it is
        ''' removed with RemoveHandler. A long-lived client therefore keeps its subscribers alive as
        ''' long as it lives.
        ''' </summary>
        Public Event TestConfigurations_LoadCompleted As TestConfigurations_LoadCompletedEventHandler
        
    End Class
    
End Namespace
