' Synchronizes in both directions in one pass, first toward the internal system and then toward
' JIRA, and returns the conflicts from both passes in that order.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data

Namespace Implementations
Public Class SyncToBoth
    Inherits SyncPublicAbstract


    Sub New(zalnetiaSyncManager As IQACSyncManager, jiraSyncManager As IRestJIRASyncManager, logManager As ILogManager, syncUniversal As ISyncUniversal)
        MyBase.New(zalnetiaSyncManager, jiraSyncManager, logManager, syncUniversal)
    End Sub

    ''' <summary>
    ''' The second pass receives the list that already holds the first pass's conflicts, so swapping
    ''' the two calls would change what each pass sees.
    ''' </summary>
    Public Overrides Function DiffSyncLogic(internalManager As IQACSyncManager, externalManager As IRestJIRASyncManager) As List(Of ISyncUpdatedInfo)
        Dim syncConflicts As New List(Of ISyncUpdatedInfo)

        'push increments to zalnetia
        syncConflicts.AddRange(m_syncUniversal.ProcessSyncReturnConfilcts(internalManager, externalManager, New List(Of ISyncUpdatedInfo)))

        'push increments to jira
        syncConflicts.AddRange(m_syncUniversal.ProcessSyncReturnConfilcts(externalManager, internalManager, syncConflicts))

        Return syncConflicts
    End Function
End Class
End Namespace
