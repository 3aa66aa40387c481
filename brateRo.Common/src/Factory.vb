' Builds the common library's working objects behind their interfaces, so callers depend on the
' interfaces and not on the concrete classes. A direction code picks the sync process. The
' settings, mapping and log managers take the collaborators they need as arguments, so one
' settings access object can be created once and handed to both the settings manager and the
' mapping manager.
Imports brateRo.Common.Data
Imports brateRo.Common.Implementations
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Managers

Public Class Factory
    Public Shared Function GetSyncProcess(ByVal syncDirection As String) As ISyncProcess
        Select Case syncDirection
            Case SyncDirections.ToInternal
                Return New SyncToInternal()
            Case SyncDirections.ToExternal
                Return New SyncToExternal()
            Case SyncDirections.ToBoth
                Return New SyncToBoth()
        End Select

        ' Reached for any code other than the three directions, including Unknown; callers get
        ' Nothing and must check for it.
        Return Nothing
    End Function

    Public Shared Function GetSettingsAccess() As ISettingsAccess
        Return New SettingsAccess()
    End Function

    Public Shared Function GetSettingsManager(ByVal applicationId As Integer, ByVal settingsAccess As ISettingsAccess, ByVal settingsAccessLevel As SettingsAccessLevel) As ISettingsManager
        Return New SettingsManager(applicationId, settingsAccess, settingsAccessLevel)
    End Function

    Public Shared Function GetMappingManager(ByVal applicationId As Integer, ByVal settingsAccess As ISettingsAccess, ByVal syncDirection As String) As IMappingManager
        Return New MappingManager(applicationId, settingsAccess, syncDirection)
    End Function

    Public Shared Function GetLogManager(ByVal settingManager As ISettingsManager) As ILogManager
        Return New LogManager(settingManager)
    End Function

    Public Shared Function GetSyncKeyManager(ByVal applicationId As Integer) As ISyncKeyManager
        Return New SyncKeyManager(applicationId, New Managers.SyncKeysAccess)
    End Function
End Class
