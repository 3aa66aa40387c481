' Declares the settings contract: a settable profile list, a sequence of sync logs and two update
' calls.
Imports brateRo.Common.Interfaces.Data

Namespace Interfaces

Public Interface IApplicationSettingsData
    Sub UpdateData()
    Sub UpdateLogs()
    Property SyncApplications As List(Of ISyncApplications)
    Property SyncLogs As IEnumerable(Of ISyncLogsForRead)
End Interface
End Namespace
