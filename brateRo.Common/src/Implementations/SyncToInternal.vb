' Synchronizes only toward the internal system. It calls the shared routine with the internal
' manager first and an empty conflict list, and returns that result unchanged.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data

Namespace Implementations
Public Class SyncToInternal
    Inherits SyncPublicAbstract

    Sub New(zalnetiaSyncManager As IQACSyncManager, jiraSyncManager As IRestJIRASyncManager, logManager As ILogManager, syncUniversal As ISyncUniversal)
        MyBase.New(zalnetiaSyncManager, jiraSyncManager, logManager, syncUniversal)
    End Sub

    Public Overrides Function DiffSyncLogic(internalManager As IQACSyncManager, externalManager As IRestJIRASyncManager) As List(Of ISyncUpdatedInfo)

        'push increments to zalnetia
        Return m_syncUniversal.ProcessSyncReturnConfilcts(internalManager, externalManager, New List(Of ISyncUpdatedInfo))

    End Function
End Class
End Namespace
