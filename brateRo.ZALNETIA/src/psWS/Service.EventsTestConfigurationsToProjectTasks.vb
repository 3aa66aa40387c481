Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event TestConfigurations_LoadByCriteriaCompleted As TestConfigurations_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event TestConfigurations_UpdateCompleted As TestConfigurations_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRuns_AddCompleted As TestRuns_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRuns_LoadCompleted As TestRuns_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRuns_LoadByCriteriaCompleted As TestRuns_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRuns_UpdateCompleted As TestRuns_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRunItems_LoadCompleted As TestRunItems_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRunItems_LoadByCriteriaCompleted As TestRunItems_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRunItems_UpdateCompleted As TestRunItems_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRunResults_LoadCompleted As TestRunResults_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRunResults_LoadByCriteriaCompleted As TestRunResults_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRunResults_UpdateCompleted As TestRunResults_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMUpdateCompleted As SCMUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeLists_AddCompleted As SCMChangeLists_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeLists_DeleteCompleted As SCMChangeLists_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeLists_LoadCompleted As SCMChangeLists_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeLists_LoadByCriteriaCompleted As SCMChangeLists_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeListFile_AddCompleted As SCMChangeListFile_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeListFile_DeleteCompleted As SCMChangeListFile_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeListFile_LoadCompleted As SCMChangeListFile_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event SCMChangeListFile_LoadByCriteriaCompleted As SCMChangeListFile_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event TestCases_LoadCompleted As TestCases_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event TestCases_LoadByCriteriaCompleted As TestCases_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event TestCases_DeleteCompleted As TestCases_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event TestCases_LoadByUNCCompleted As TestCases_LoadByUNCCompletedEventHandler
        
        '''<remarks/>
        Public Event TestCases_UpdateCompleted As TestCases_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event TestCases_AddCompleted As TestCases_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Audits_AddCompleted As Audits_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Audits_LoadElevatedCompleted As Audits_LoadElevatedCompletedEventHandler
        
        '''<remarks/>
        Public Event Notes_AddCompleted As Notes_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Notes_GetListCompleted As Notes_GetListCompletedEventHandler
        
        '''<remarks/>
        Public Event Notes_GetCompleted As Notes_GetCompletedEventHandler
        
        '''<remarks/>
        Public Event Notes_UpdateCompleted As Notes_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event Notes_DeleteCompleted As Notes_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event DbLogs_AddCompleted As DbLogs_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event PerfLogs_AddCompleted As PerfLogs_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event User_AddCompleted As User_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event User_GetIdByEmailCompleted As User_GetIdByEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event User_GetEmailByIdCompleted As User_GetEmailByIdCompletedEventHandler
        
        '''<remarks/>
        Public Event SendEmailCompleted As SendEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLoginInfoCompleted As GetLoginInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLoginInfoByEntityCompleted As GetLoginInfoByEntityCompletedEventHandler
        
        '''<remarks/>
        Public Event Bugs_LoadCompleted As Bugs_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event Bugs_UpdateCompleted As Bugs_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event Bugs_GetStatusesCompleted As Bugs_GetStatusesCompletedEventHandler
        
        '''<remarks/>
        Public Event Bugs_AddCompleted As Bugs_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Bugs_DeleteCompleted As Bugs_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event Bugs_LoadByCriteriaCompleted As Bugs_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event FunctionalSpecs_LoadCompleted As FunctionalSpecs_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event FunctionalSpecs_LoadByCriteriaCompleted As FunctionalSpecs_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event FunctionalSpecs_UpdateCompleted As FunctionalSpecs_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event FunctionalSpecs_AddCompleted As FunctionalSpecs_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event FunctionalSpecs_DeleteCompleted As FunctionalSpecs_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event Contacts_LoadCompleted As Contacts_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event Contacts_LoadByCriteriaCompleted As Contacts_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event Contacts_UpdateCompleted As Contacts_UpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event Contacts_AddCompleted As Contacts_AddCompletedEventHandler
        
        '''<remarks/>
        Public Event Contacts_DeleteCompleted As Contacts_DeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectTasks_LoadCompleted As ProjectTasks_LoadCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectTasks_LoadByCriteriaCompleted As ProjectTasks_LoadByCriteriaCompletedEventHandler
        
        '''<remarks/>
        Public Event ProjectTasks_UpdateCompleted As ProjectTasks_UpdateCompletedEventHandler
    End Class
    
End Namespace
