''' <summary>
''' Holds the application list and sync logs that the configuration windows display, loaded through
''' the settings and log access objects it receives. UpdateData rereads the database and then
''' refreshes both collections, while UpdateLogs refreshes only the logs. AddSyncWindow offers
''' SyncApplications as templates.
''' </summary>
Public Class ApplicationSettingsData
    Implements Interfaces.IApplicationSettingsData

    Private ReadOnly m_settingsAccess As Common.Interfaces.ISettingsAccess
    Private ReadOnly m_logAccess As Common.Interfaces.ILogAccess

    Public Property SyncApplications As List(Of Common.Interfaces.Data.ISyncApplications) _
        Implements Interfaces.IApplicationSettingsData.SyncApplications

    Public Property SyncLogs As IEnumerable(Of Common.Interfaces.Data.ISyncLogsForRead) _
        Implements Interfaces.IApplicationSettingsData.SyncLogs

    Public Sub New(settingsAccess As Common.Interfaces.ISettingsAccess, logAccess As Common.Interfaces.ILogAccess)
        m_settingsAccess = settingsAccess
        m_logAccess = logAccess
    End Sub

    Public Sub UpdateData() Implements Interfaces.IApplicationSettingsData.UpdateData
        ' Runs before GetApplications so the list is taken after the reread. ToList keeps it as a
        ' snapshot until the next UpdateData.
        m_settingsAccess.RereadDatabase()
        SyncApplications = m_settingsAccess.GetApplications(False).ToList
        SyncLogs = m_logAccess.GetSyncLogs()
    End Sub

    Public Sub UpdateLogs() Implements Interfaces.IApplicationSettingsData.UpdateLogs
        SyncLogs = m_logAccess.GetSyncLogs()
    End Sub
End Class
