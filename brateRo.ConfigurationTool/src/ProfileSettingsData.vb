' Caches per-profile lookup data in memory, filled from an internal and an external sync manager
' and exposed through IProfileSettingsData. UpdateMappingFieldsAndLookups initializes the internal
' manager first and reads its statuses, users and mapping field names. It then initializes the
' external manager and reads its metadata, mapping field names, statuses, priorities, resolutions
' and users into the properties. CheckMappings initializes the mapping manager and validates the
' external manager's current mapping field names. JIRAProjects is not assigned anywhere in this
' class.
Imports System.Collections.Generic
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
''' <summary>
''' This class implements interface IProfileSettingsData and should store temporary 
''' data which should not be saved to avoid slowing down the GUI. The data may be 
''' fetched from Synsmanager and updated but also set and manipulated in other code. 
''' </summary>
Public Class ProfileSettingsData
    Implements IProfileSettingsData

    Private ReadOnly m_internalManager As IQACSyncManager
    Private ReadOnly m_externalManager As IRestJIRASyncManager
    Private ReadOnly _mappingManager As INewMappingManager

    Public Sub New(internalManager As IQACSyncManager, externalManager As IRestJIRASyncManager,
                   mappingManager As INewMappingManager)
        m_internalManager = internalManager
        m_externalManager = externalManager
        _mappingManager = mappingManager
    End Sub

    Public Sub UpdateMappingFieldsAndLookups(appId As Integer, Optional tempZalnetiaUrl As String = Nothing, Optional tempJiraUrl As String = Nothing, _
                                             Optional tempZalnetiaProject As String = Nothing, Optional tempJiraProject As String = Nothing, Optional tempZalnetiaEntity As String = Nothing, Optional tempJiraEntity As String = Nothing) Implements IProfileSettingsData.UpdateMappingFieldsAndLookups
        ' IMappingFields is resolved again on each call, replacing the previous reference; if it
        ' comes back Nothing, both field-list assignments are skipped while every other lookup
        ' still loads.
        MappingFields = ConfigurationToolApplication.GetInstance(Of IMappingFields)()
        ' The optional temp arguments carry URL, project and entity values that may not be saved
        ' yet; each manager is initialized before any of its Get calls.
        m_internalManager.Initialize(appId, tempZalnetiaUrl, tempZalnetiaProject, tempZalnetiaEntity)
        ZALNETIAStatuses = m_internalManager.GetStatuses()
        ZALNETIAUsers = m_internalManager.GetUsers()
        If MappingFields IsNot Nothing Then
            MappingFields.InternalFields = m_internalManager.GetNameFieldsForMapping()
        End If
        m_externalManager.Initialize(appId, tempJiraUrl, tempJiraProject, tempJiraEntity)
        JIRAMetadata = m_externalManager.GetMetadata()
        If (MappingFields IsNot Nothing) Then
            MappingFields.ExternalFields = m_externalManager.GetNameFieldsForMapping()
        End If

        JIRAStatuses = m_externalManager.GetStatuses()
        JIRAPriorities = m_externalManager.GetPriorities()
        JIRAResolutions = m_externalManager.GetResolutions()
        JIRAUsers = m_externalManager.GetUsers()

    End Sub

    ''' <summary>
    ''' Returns False only when CheckMappingFields reports at least one entry; Nothing or an empty
    ''' result counts as valid. Field names are fetched again from m_externalManager rather than
    ''' taken from MappingFields.
    ''' </summary>
    Public Function CheckMappings(appId As Integer) As Boolean Implements IProfileSettingsData.CheckMappings
        _mappingManager.Initialize(appId)
        Dim err = _mappingManager.CheckMappingFields(m_externalManager.GetNameFieldsForMapping())
        If err IsNot Nothing AndAlso err.Any() Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' All but JIRAProjects are filled by UpdateMappingFieldsAndLookups, and other code may also
    ''' assign any of them directly.
    ''' </summary>
    Public Property MappingFields As IMappingFields Implements IProfileSettingsData.MappingFields
    Public Property ZALNETIAStatuses As String() Implements IProfileSettingsData.ZALNETIAStatuses
    Public Property JIRAStatuses As Dictionary(Of String, String) Implements IProfileSettingsData.JIRAStatuses
    Public Property JIRAPriorities As Dictionary(Of String, String) Implements IProfileSettingsData.JIRAPriorities
    Public Property JIRAResolutions As Dictionary(Of String, String) Implements IProfileSettingsData.JIRAResolutions
    Public Property ZALNETIAUsers As Dictionary(Of String, String) Implements IProfileSettingsData.ZALNETIAUsers
    Public Property JIRAMetadata As Dictionary(Of String, IFieldMetadata) Implements IProfileSettingsData.JIRAMetadata
    Public Property JIRAProjects As List(Of IProjectMetadata) Implements IProfileSettingsData.JIRAProjects
    Public Property JIRAUsers As Dictionary(Of String, String) Implements IProfileSettingsData.JIRAUsers
End Class
