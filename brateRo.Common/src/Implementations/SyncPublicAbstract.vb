' Runs one synchronization pass between the internal manager and the JIRA manager and logs the
' conflicts it reports. Subclasses choose the direction by implementing DiffSyncLogic, typically
' through the shared m_syncUniversal. ProcessSync supplies the managers given to the constructor
' and writes one log entry for each merged conflict that comes back.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data

Namespace Implementations
Public MustInherit Class SyncPublicAbstract
    Implements ISyncProcess

    Sub New(zalnetiaSyncManager As IQACSyncManager, jiraSyncManager As IRestJIRASyncManager, logManager As ILogManager, syncUniversal As ISyncUniversal)
        m_zalnetiaSyncManager = zalnetiaSyncManager
        m_jiraSyncManager = jiraSyncManager
        m_logManager = logManager
        m_syncUniversal = syncUniversal
    End Sub

    Private ReadOnly m_zalnetiaSyncManager As IQACSyncManager
    Private ReadOnly m_jiraSyncManager As IRestJIRASyncManager
    Private ReadOnly m_logManager As ILogManager
    Protected ReadOnly m_syncUniversal As ISyncUniversal

    Public Sub ProcessSync() Implements ISyncProcess.ProcessSync
        Dim syncConfilcts = DiffSyncLogic(m_zalnetiaSyncManager, m_jiraSyncManager)
        ' Only merged conflicts are logged. The direction string becomes a readable label, and
        ' anything other than the two known values is logged as "Unknown". Each entry reads both
        ' key values from conflict.SyncKey, so that key must be set.
        For Each conflict In syncConfilcts.Where(Function(sui) sui.WasMerged)
            Dim direction As String
            Select Case conflict.Direction
                Case "ToExternal"
                    direction = "To JIRA"
                Case "ToInternal"
                    direction = "To ZALNETIA"
                Case Else
                    direction = "Unknown"
            End Select
            m_logManager.WriteToLog($"A conflict was found while synchronizing in the direction '{direction}'. Items were {IIf(conflict.WasMerged, "", "not ")}merged.", "Sync", "Conflict", conflict.SyncKey.InternalPKValue, conflict.SyncKey.ExternalPKValue)
        Next
    End Sub

    ''' <summary>
    ''' Sync method for syncing updates
    ''' </summary>
    ''' <param name="internalManager">zalnetia sync manager</param>
    ''' <param name="externalManager">jira sync manager</param>
    ''' <returns>exceptions and operations to output</returns>
    Public MustOverride Function DiffSyncLogic(internalManager As IQACSyncManager, externalManager As IRestJIRASyncManager) As List(Of ISyncUpdatedInfo)

End Class
End Namespace
